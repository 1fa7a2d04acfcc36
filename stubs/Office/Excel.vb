' Stand-in for Microsoft.Office.Interop.Excel and Microsoft.Office.Core (Excel is not to be had here).
' Only the members BRILATIA calls; the workbook work is handed to ClosedXML.
Imports System.IO
Imports ClosedXML.Excel

Namespace Microsoft.Office.Core
    Public Enum MsoTriState
        msoFalse = 0
        msoCTrue = 1
        msoTrue = -1
    End Enum
End Namespace

Namespace Microsoft.Office.Interop.Excel
    Public Enum XlFileFormat
        xlTextMSDOS = 21
        xlOpenXMLWorkbook = 51
    End Enum
    Public Enum XlHAlign
        xlHAlignCenter = -4108
        xlHAlignLeft = -4131
        xlHAlignRight = -4152
    End Enum
    Public Enum XlVAlign
        xlVAlignCenter = -4108
        xlVAlignTop = -4160
        xlVAlignBottom = -4107
    End Enum

    Public Class Application
        Public Property DisplayAlerts As Boolean = True
        Public ReadOnly Property Workbooks As New Workbooks
    End Class

    Public Class Workbooks
        Public Function Open(fileName As String) As Workbook
            Return New Workbook(New XLWorkbook(fileName))
        End Function
        Public Function Add() As Workbook
            Return New Workbook(New XLWorkbook())
        End Function
    End Class

    Public Class Workbook
        Friend ReadOnly Book As XLWorkbook
        Public Property EnableAutoRecover As Boolean
        Friend Sub New(book As XLWorkbook)
            Me.Book = book
        End Sub
        Public ReadOnly Property Worksheets As New Sheets(Me)

        ''' <summary>Saves as .xlsx, or with xlTextMSDOS the first sheet as tab-delimited text.</summary>
        Public Sub SaveAs(fileName As String, Optional fileFormat As Object = Nothing)
            If fileFormat IsNot Nothing AndAlso CInt(fileFormat) = XlFileFormat.xlTextMSDOS Then
                Dim Ws = Book.Worksheets.First()
                Dim Used = Ws.RangeUsed()
                Using W As New StreamWriter(fileName, False, Text.Encoding.Default)
                    If Used IsNot Nothing Then
                        Dim LastCol = Used.LastColumn().ColumnNumber()
                        For Each Row In Ws.Rows(1, Used.LastRow().RowNumber())
                            Dim Cells As New List(Of String)
                            For C = 1 To LastCol
                                Dim Cell = Row.Cell(C)
                                ' Dates are written as Excel shows them by default (m/d/yyyy), other values as formatted.
                                Cells.Add(If(Cell.DataType = XLDataType.DateTime AndAlso Cell.Style.NumberFormat.Format = "" AndAlso Cell.Style.DateFormat.Format = "",
                                             Cell.GetDateTime().ToString("M/d/yyyy", Globalization.CultureInfo.InvariantCulture), Cell.GetFormattedString()))
                            Next
                            W.Write(String.Join(vbTab, Cells) & vbCrLf)
                        Next
                    End If
                End Using
            Else
                Book.SaveAs(fileName)
            End If
        End Sub
    End Class

    Public Class Sheets
        Private ReadOnly Owner As Workbook
        Friend Sub New(owner As Workbook)
            Me.Owner = owner
        End Sub
        Public Function Add() As Worksheet
            Return New Worksheet(Owner, Owner.Book.Worksheets.Add())
        End Function
    End Class

    Public Class Worksheet
        Private ReadOnly Owner As Workbook
        Friend ReadOnly Sheet As IXLWorksheet
        Friend Sub New(owner As Workbook, sheet As IXLWorksheet)
            Me.Owner = owner
            Me.Sheet = sheet
        End Sub
        Public ReadOnly Property Cells(row As Integer, column As Integer) As Range
            Get
                Return New Range(Sheet.Cell(row, column))
            End Get
        End Property
        Public ReadOnly Property Range(address As String) As Range
            Get
                Return New Range(Sheet.Cell(address))
            End Get
        End Property
        Public ReadOnly Property Shapes As New Shapes(Me)
        Public Sub SaveAs(fileName As String, Optional fileFormat As Object = Nothing)
            Owner.SaveAs(fileName, fileFormat)
        End Sub
    End Class

    Public Class Shapes
        Private ReadOnly Owner As Worksheet
        Friend Sub New(owner As Worksheet)
            Me.Owner = owner
        End Sub
        ''' <summary>Places the picture at left/top (points) with the given size (points).</summary>
        Public Function AddPicture(fileName As String, linkToFile As Object, saveWithDocument As Object, left As Single, top As Single, width As Single, height As Single) As Object
            Dim Pic = Owner.Sheet.AddPicture(fileName)
            Pic.MoveTo(CInt(left * 96 / 72), CInt(top * 96 / 72))
            Pic.WithSize(CInt(width * 96 / 72), CInt(height * 96 / 72))
            Return Pic
        End Function
    End Class

    Public Class Font
        Private ReadOnly Cell As IXLCell
        Friend Sub New(cell As IXLCell)
            Me.Cell = cell
        End Sub
        Public Property Bold As Boolean
            Get
                Return Cell.Style.Font.Bold
            End Get
            Set(value As Boolean)
                Cell.Style.Font.Bold = value
            End Set
        End Property
    End Class

    ''' <summary>One cell; row height and column width apply to its row and column.</summary>
    Public Class Range
        Private ReadOnly Cell As IXLCell
        Friend Sub New(cell As IXLCell)
            Me.Cell = cell
        End Sub
        Public ReadOnly Property Font As Font
            Get
                Return New Font(Cell)
            End Get
        End Property
        Public Property Value As Object
            Get
                Return Cell.Value.ToString()
            End Get
            Set(v As Object)
                Cell.Value = If(v Is Nothing, "", v.ToString())
            End Set
        End Property
        Public Property WrapText As Boolean
            Get
                Return Cell.Style.Alignment.WrapText
            End Get
            Set(v As Boolean)
                Cell.Style.Alignment.WrapText = v
            End Set
        End Property
        Public WriteOnly Property HorizontalAlignment As XlHAlign
            Set(v As XlHAlign)
                Cell.Style.Alignment.Horizontal = If(v = XlHAlign.xlHAlignCenter, XLAlignmentHorizontalValues.Center, If(v = XlHAlign.xlHAlignRight, XLAlignmentHorizontalValues.Right, XLAlignmentHorizontalValues.Left))
            End Set
        End Property
        Public WriteOnly Property VerticalAlignment As XlVAlign
            Set(v As XlVAlign)
                Cell.Style.Alignment.Vertical = If(v = XlVAlign.xlVAlignCenter, XLAlignmentVerticalValues.Center, If(v = XlVAlign.xlVAlignTop, XLAlignmentVerticalValues.Top, XLAlignmentVerticalValues.Bottom))
            End Set
        End Property
        Public Property RowHeight As Double
            Get
                Return Cell.WorksheetRow().Height
            End Get
            Set(v As Double)
                Cell.WorksheetRow().Height = v
            End Set
        End Property
        Public Property ColumnWidth As Double
            Get
                Return Cell.WorksheetColumn().Width
            End Get
            Set(v As Double)
                Cell.WorksheetColumn().Width = v
            End Set
        End Property
        ''' <summary>Distance of the cell from the sheet's left edge, in points.</summary>
        Public ReadOnly Property Left As Double
            Get
                Dim Sum As Double = 0
                For C = 1 To Cell.Address.ColumnNumber - 1
                    Sum += Cell.Worksheet.Column(C).Width * 5.25 + 3.75
                Next
                Return Sum
            End Get
        End Property
        ''' <summary>Distance of the cell from the sheet's top edge, in points.</summary>
        Public ReadOnly Property Top As Double
            Get
                Dim Sum As Double = 0
                For R = 1 To Cell.Address.RowNumber - 1
                    Sum += Cell.Worksheet.Row(R).Height
                Next
                Return Sum
            End Get
        End Property
    End Class
End Namespace
