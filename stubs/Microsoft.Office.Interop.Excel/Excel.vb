' Stand-in for Microsoft Excel, a host program this machine lacks and that is not rebuilt.
' It holds only the members the program calls. The values written to the cells of its one sheet
' are kept, and SaveAs writes them to the named file as tab-separated lines, one per row from
' row 1. Formatting calls are accepted and change no values.

Imports System.Collections.Generic
Imports System.IO
Imports System.Text

Public Class Application
    Private ReadOnly workbooksValue As New Workbooks(Me)
    Friend ReadOnly Sheet As New Worksheet()

    Public Property SheetsInNewWorkbook As Integer
    Public Property Visible As Boolean

    Public ReadOnly Property Workbooks As Workbooks
        Get
            Return workbooksValue
        End Get
    End Property

    Public ReadOnly Property Cells(row As Integer, column As Integer) As Range
        Get
            Return New Range(Sheet, row, column, row, column)
        End Get
    End Property

    Public ReadOnly Property Range(cell1 As Object, cell2 As Object) As Global.Microsoft.Office.Interop.Excel.Range
        Get
            Dim first As Global.Microsoft.Office.Interop.Excel.Range = cell1
            Dim last As Global.Microsoft.Office.Interop.Excel.Range = cell2
            Return New Range(Sheet, first.FirstRow, first.FirstColumn, last.LastRow, last.LastColumn)
        End Get
    End Property
End Class

Public Class ApplicationClass
    Inherits Application
End Class

Public Class Workbooks
    Private ReadOnly owner As Application

    Friend Sub New(application As Application)
        owner = application
    End Sub

    ''' <summary>
    ''' Each Add returns a workbook over the application's one shared sheet, unlike Excel, where
    ''' every new workbook gets sheets of its own.
    ''' </summary>
    Public Function Add() As Workbook
        Return New Workbook(owner.Sheet)
    End Function
End Class

Public Class Workbook
    Private ReadOnly sheet As Worksheet

    Friend Sub New(oneSheet As Worksheet)
        sheet = oneSheet
    End Sub

    ''' <summary>
    ''' Any index gives that same sheet, unlike Excel, which fails for an index past the last sheet.
    ''' </summary>
    Public ReadOnly Property Sheets(index As Object) As Object
        Get
            Return sheet
        End Get
    End Property

    Public Sub SaveAs(fileName As Object)
        Dim lines As New List(Of String)
        For row As Integer = 1 To sheet.LastRow
            Dim fields As New List(Of String)
            For column As Integer = 1 To sheet.LastColumn
                Dim value As Object = Nothing
                sheet.Values.TryGetValue(Tuple.Create(row, column), value)
                fields.Add(If(value Is Nothing, "", value.ToString()))
            Next
            lines.Add(String.Join(vbTab, fields))
        Next
        File.WriteAllLines(CStr(fileName), lines, Encoding.UTF8)
    End Sub
End Class

Public Class Worksheet
    Friend ReadOnly Values As New Dictionary(Of Tuple(Of Integer, Integer), Object)

    Public Property Name As String

    Friend ReadOnly Property LastRow As Integer
        Get
            Return If(Values.Count = 0, 0, Values.Keys.Max(Function(k) k.Item1))
        End Get
    End Property

    Friend ReadOnly Property LastColumn As Integer
        Get
            Return If(Values.Count = 0, 0, Values.Keys.Max(Function(k) k.Item2))
        End Get
    End Property

    ''' <summary>
    ''' Columns and Rows both give only cell A1 here, unlike Excel, where they cover every column or
    ''' every row of the sheet.
    ''' </summary>
    Public ReadOnly Property Columns As Range
        Get
            Return New Range(Me, 1, 1, 1, 1)
        End Get
    End Property

    Public ReadOnly Property Rows As Range
        Get
            Return New Range(Me, 1, 1, 1, 1)
        End Get
    End Property
End Class

Public Class Range
    Private ReadOnly sheet As Worksheet
    Friend ReadOnly FirstRow As Integer, FirstColumn As Integer, LastRow As Integer, LastColumn As Integer

    Friend Sub New(owner As Worksheet, row1 As Integer, column1 As Integer, row2 As Integer, column2 As Integer)
        sheet = owner
        FirstRow = row1
        FirstColumn = column1
        LastRow = row2
        LastColumn = column2
    End Sub

    Public Property Value As Object
        Get
            ' Only the first cell's value is read, unlike Excel, which returns an array for a
            ' range of several cells.
            Dim result As Object = Nothing
            sheet.Values.TryGetValue(Tuple.Create(FirstRow, FirstColumn), result)
            Return result
        End Get
        Set(newValue As Object)
            For row As Integer = FirstRow To LastRow
                For column As Integer = FirstColumn To LastColumn
                    sheet.Values(Tuple.Create(row, column)) = newValue
                Next
            Next
        End Set
    End Property

    Public ReadOnly Property Font As New Font()
    Public ReadOnly Property Interior As New Interior()
    Public Property HorizontalAlignment As Object

    Public ReadOnly Property Borders(index As Object) As Border
        Get
            Return New Border()
        End Get
    End Property

    Public Function AutoFit() As Object
        Return True
    End Function
End Class

Public Class Font
    Public Property Name As Object
    Public Property Size As Object
End Class

Public Class Interior
    Public Property Color As Object
End Class

Public Class Border
    Public Property Color As Object
    Public Property Weight As Object
End Class
