' Declares the report form's per-instance fields (timer counters, flags, query, filter and
' delivery strings, and DataTables created empty with each form) plus its constructor and
' disposal.
Imports Google.Cloud.BigQuery.V2
Imports Renci.SshNet
Imports Nevron.FirstAid.WinForm
Imports Nevron.Chart
Imports Nevron.GraphicsCore
Imports Nevron.Chart.WinForm
Imports Nevron.PropertyGrid
Imports Nevron.PropertyGrid.WinForm
Imports Renci.SshNet.Sftp
Imports MySql.Data.MySqlClient
Imports System.ComponentModel
Imports Nevron.UI.WinForm.Controls
Imports Newtonsoft.Json.Linq
Imports System.ServiceProcess

Partial Public Class FrmReport
    Inherits Nevron.UI.WinForm.Controls.NForm

    'Required by the Windows Form Designer

    Dim IntMaxTmrInval As Integer = 0
    Dim IntTmrInval As Integer = 0
    Dim BolIncTapeDet As Boolean = False
    Dim BolRunSchd As Boolean = False
    ''' <summary>
    ''' Two-by-one array: the first index runs 0 to 1, the second only 0; ReDim Preserve can grow
    ''' only that last dimension.
    ''' </summary>
    Dim AStrDateRange(1, 0) As String

    Dim StrQuery As String = ""
    Dim StrParamOrder As String = ""
    Dim StrLastFilter As String = ""
    Dim StrDateParam As String = ""
    Dim StrSaveDir As String = ""
    Dim StrTimeParam As String = ""
    Dim StrSendType As String = ""
    Dim StrSendTo As String = ""

    Dim DtRptTblJoin As New DataTable
    Dim DtRptTblSelc As New DataTable
    Dim DtRptParams As New DataTable
    Dim DtTZMap As New DataTable
    Dim DtRptHdr As New DataTable 'Display Header Columns
    Dim DtRptProc As New DataTable
    Dim DtRptDet As New DataTable
    ''' <summary>
    ''' The table name lets DataTable XML serialization run and names each row element.
    ''' </summary>
    Dim DtParams As New DataTable With {.TableName = "params"}

    ''' <summary>
    ''' InitializeComponent must run before any code touches the form's designer controls.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are disposed only on explicit disposal, not on the finalizer path.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' In Finally, so base disposal still runs if disposing the components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
