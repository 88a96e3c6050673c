' Stand-in for Microsoft Excel's interop assembly (Microsoft.Office.Interop.Excel). Excel is a host
' program that is not to be had here, and no registry serves its interop assembly. This holds only
' the members that the program's SaveXls calls. It keeps the cells written to the sheet, and
' Workbook.SaveAs writes them to the chosen file as text: one row a line, the cells tab-separated.
' The chart calls are accepted and change nothing in the file.

Public Enum XlChartType
    ''' <summary>
    ''' Each enum here holds only the one member the program uses; the values match Excel's own
    ''' constants.
    ''' </summary>
    xlLine = 4
End Enum

Public Enum XlRowCol
    xlColumns = 2
End Enum

Public Enum XlChartLocation
    xlLocationAsObject = 2
End Enum

Public Enum XlSaveConflictResolution
    xlUserResolution = 1
End Enum

Public Enum XlFileFormat
    xlExcel8 = 56
End Enum

Public Class Application
    Public DisplayAlerts As Boolean = True
    Public Visible As Boolean
    Public ReadOnly Workbooks As New Workbooks

    ''' <summary>A current Excel's version.</summary>
    Public ReadOnly Property Version As String
        Get
            ' A fixed version string in this stub; real Excel gives the version of the installed
            ' application.
            Return "16.0"
        End Get
    End Property

    ''' <summary>
    ''' Does nothing here; real Excel's Quit closes the application.
    ''' </summary>
    Public Sub Quit()
    End Sub
End Class

Public Class Workbooks
    Public Function Add() As Workbook
        Return New Workbook
    End Function
End Class

Public Class Workbook
    Private ReadOnly Sheet As New Worksheet
    Public ReadOnly Charts As New Charts

    ''' <summary>
    ''' The index is ignored: every index gives the one sheet. Real Excel throws for a sheet that
    ''' does not exist.
    ''' </summary>
    Public ReadOnly Property Sheets(ByVal Index As Object) As Worksheet
        Get
            Return Sheet
        End Get
    End Property

    Public ReadOnly Property ActiveSheet As Object
        Get
            Return Sheet
        End Get
    End Property

    Public Sub SaveAs(ByVal Filename As Object, Optional ByVal FileFormat As Object = Nothing,
                      Optional ByVal CreateBackup As Object = Nothing,
                      Optional ByVal ConflictResolution As XlSaveConflictResolution = XlSaveConflictResolution.xlUserResolution)
        ' FileFormat, CreateBackup and ConflictResolution are ignored. Real Excel with xlExcel8
        ' writes a binary workbook, not tab-separated text.
        IO.File.WriteAllText(CStr(Filename), Sheet.ToText())
    End Sub

    ''' <summary>
    ''' Does nothing here; real Excel closes the workbook and, if asked, saves it.
    ''' </summary>
    Public Sub Close(Optional ByVal SaveChanges As Object = Nothing)
    End Sub
End Class

Public Class Worksheet
    Friend ReadOnly CellValues As New Dictionary(Of Point, Object)
    Private ReadOnly Chart As New ChartObject

    Public ReadOnly Property Cells As Range
        Get
            Return New Range(Me, 1, 1)
        End Get
    End Property

    ''' <summary>A cell by its A1 name, or the span between two cells.</summary>
    Public ReadOnly Property Range(ByVal Cell1 As Object, Optional ByVal Cell2 As Object = Nothing) As Range
        Get
            If TypeOf Cell1 Is Range Then Return CType(Cell1, Range)
            Dim name As String = CStr(Cell1).ToUpperInvariant()
            Dim col As Integer = 0
            Dim i As Integer = 0
            While i < name.Length AndAlso Char.IsLetter(name(i))
                col = col * 26 + (AscW(name(i)) - AscW("A"c) + 1)
                i += 1
            End While
            Return New Range(Me, CInt(name.Substring(i)), col)
        End Get
    End Property

    Public Function ChartObjects(ByVal Index As Object) As ChartObject
        Return Chart
    End Function

    Public Sub [Select]()
    End Sub

    Friend Function ToText() As String
        Dim rows As Integer = 0
        Dim cols As Integer = 0
        For Each p As Point In CellValues.Keys
            rows = Math.Max(rows, p.Row)
            cols = Math.Max(cols, p.Col)
        Next
        Dim sb As New Text.StringBuilder
        For r As Integer = 1 To rows
            Dim line(cols - 1) As String
            For c As Integer = 1 To cols
                Dim v As Object = Nothing
                If CellValues.TryGetValue(New Point(r, c), v) AndAlso v IsNot Nothing Then line(c - 1) = v.ToString()
            Next
            sb.Append(String.Join(vbTab, line)).Append(vbCrLf)
        Next
        Return sb.ToString()
    End Function
End Class

Friend Structure Point
    Public ReadOnly Row As Integer
    Public ReadOnly Col As Integer
    Public Sub New(ByVal Row As Integer, ByVal Col As Integer)
        Me.Row = Row
        Me.Col = Col
    End Sub
End Structure

Public Class Range
    Private ReadOnly Sheet As Worksheet
    Private ReadOnly Row As Integer
    Private ReadOnly Col As Integer

    Friend Sub New(ByVal Sheet As Worksheet, ByVal Row As Integer, ByVal Col As Integer)
        Me.Sheet = Sheet
        Me.Row = Row
        Me.Col = Col
    End Sub

    Public ReadOnly Property Cells As Range
        Get
            Return Me
        End Get
    End Property

    ''' <summary>The cell at RowIndex, ColumnIndex counted from this range's first cell; setting
    ''' it writes the cell's value.</summary>
    Default Public Property Item(ByVal RowIndex As Object, ByVal ColumnIndex As Object) As Object
        Get
            Return New Range(Sheet, Row + CInt(RowIndex) - 1, Col + CInt(ColumnIndex) - 1)
        End Get
        Set(ByVal value As Object)
            Sheet.CellValues(New Point(Row + CInt(RowIndex) - 1, Col + CInt(ColumnIndex) - 1)) = value
        End Set
    End Property

    Public Property Value As Object
        Get
            Dim v As Object = Nothing
            Sheet.CellValues.TryGetValue(New Point(Row, Col), v)
            Return v
        End Get
        Set(ByVal value As Object)
            Sheet.CellValues(New Point(Row, Col)) = value
        End Set
    End Property

    Public Sub [Select]()
    End Sub
End Class

Public Class ChartObject
    Public Top As Double
    Public Left As Double
End Class

Public Class Charts
    Private ReadOnly Chart As New Chart

    Public Function Add() As Chart
        Return Chart
    End Function

    Default Public ReadOnly Property Item(ByVal Index As Object) As Chart
        Get
            Return Chart
        End Get
    End Property
End Class

Public Class Chart
    Public ChartType As XlChartType
    Private ReadOnly Series As New Series

    ''' <summary>
    ''' Does nothing here; real Excel binds the chart to the given range.
    ''' </summary>
    Public Sub SetSourceData(ByVal Source As Range, Optional ByVal PlotBy As Object = Nothing)
    End Sub

    Public Function SeriesCollection(Optional ByVal Index As Object = Nothing) As Series
        Return Series
    End Function

    Public Function Location(ByVal Where As XlChartLocation, Optional ByVal Name As Object = Nothing) As Chart
        Return Me
    End Function
End Class

Public Class Series
    Public XValues As Object
    Public Name As String
End Class
