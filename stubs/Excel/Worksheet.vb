' Part of the Excel stand-in (see Application.vb): a sheet keeps its cells as given.
Imports System.Runtime.InteropServices
Imports System.Text

Public Class Worksheet
    Private ReadOnly book As Workbook
    Private sheetName As String
    Private ReadOnly cellValues As New Dictionary(Of (Integer, Integer), Object)
    Private ReadOnly charts As New ChartObjects

    Friend Sub New(book As Workbook, name As String)
        Me.book = book
        sheetName = name
    End Sub

    ''' <summary>
    ''' As Excel does, a name over 31 characters, holding : \ / ? * [ ] or already in the book is refused.
    ''' </summary>
    Public Property Name As String
        Get
            Return sheetName
        End Get
        Set(value As String)
            If value.Length = 0 OrElse value.Length > 31 OrElse value.IndexOfAny(":\/?*[]".ToCharArray) >= 0 OrElse
                book.Worksheets.list.Exists(Function(s) s IsNot Me AndAlso String.Equals(s.Name, value, StringComparison.OrdinalIgnoreCase)) Then
                Throw New COMException("Invalid sheet name: " & value, &H800A03EC)
            End If
            sheetName = value
        End Set
    End Property

    ''' <summary>
    ''' All cells of the sheet; Cells(row, column) is one of them.
    ''' </summary>
    Public ReadOnly Property Cells As New Range(Me, 1, 1, 1048576, 16384)

    ''' <summary>
    ''' An A1-style address such as "Sheet1!$A$2:$B$10" (the sheet part is left aside).
    ''' </summary>
    Public Function Range(Cell1 As Object) As Range
        Dim corners As String() = CStr(Cell1).Substring(CStr(Cell1).LastIndexOf("!"c) + 1).Replace("$", "").Split(":"c)
        Dim first As (Integer, Integer) = CellOf(corners(0))
        Dim last As (Integer, Integer) = CellOf(corners(corners.Length - 1))
        Return New Range(Me, first.Item1, first.Item2, last.Item1, last.Item2)
    End Function

    Public Function ChartObjects() As Object
        Return charts
    End Function

    Private Shared Function CellOf(address As String) As (Integer, Integer)
        Dim column As Integer = 0
        Dim i As Integer = 0
        While Char.IsLetter(address(i))
            column = column * 26 + (AscW(Char.ToUpperInvariant(address(i))) - AscW("A"c) + 1)
            i += 1
        End While
        Return (CInt(address.Substring(i)), column)
    End Function

    Friend Function GetCell(row As Integer, column As Integer) As Object
        Dim value As Object = Nothing
        cellValues.TryGetValue((row, column), value)
        Return value
    End Function

    Friend Sub SetCell(row As Integer, column As Integer, value As Object)
        If value Is Nothing Then
            cellValues.Remove((row, column))
        Else
            cellValues((row, column)) = value
        End If
    End Sub

    ''' <summary>
    ''' The used rows and columns as CSV, each cell by its text.
    ''' </summary>
    Friend Function ToCsv() As String
        Dim csv As New StringBuilder
        If cellValues.Count = 0 Then Return ""
        Dim lastColumn As Integer = cellValues.Keys.Max(Function(k) k.Item2)
        For row As Integer = 1 To cellValues.Keys.Max(Function(k) k.Item1)
            Dim fields As New List(Of String)
            For column As Integer = 1 To lastColumn
                Dim text As String = CType(Cells(row, column), Range).Text
                If text.IndexOfAny({","c, """"c, ControlChars.Cr, ControlChars.Lf}) >= 0 Then text = """" & text.Replace("""", """""") & """"
                fields.Add(text)
            Next
            csv.Append(String.Join(",", fields)).Append(ControlChars.CrLf)
        Next
        Return csv.ToString
    End Function
End Class

''' <summary>
''' A block of cells on one sheet, from (row1, column1) to (row2, column2).
''' </summary>
Public Class Range
    Friend ReadOnly sheet As Worksheet
    Friend ReadOnly row1, column1, row2, column2 As Integer

    Friend Sub New(sheet As Worksheet, row1 As Integer, column1 As Integer, row2 As Integer, column2 As Integer)
        Me.sheet = sheet
        Me.row1 = row1
        Me.column1 = column1
        Me.row2 = row2
        Me.column2 = column2
    End Sub

    ''' <summary>
    ''' The cell at (RowIndex, ColumnIndex) counted from the block's top left; setting it sets its value.
    ''' </summary>
    Default Public Property Item(RowIndex As Integer, ColumnIndex As Integer) As Object
        Get
            Return New Range(sheet, row1 + RowIndex - 1, column1 + ColumnIndex - 1, row1 + RowIndex - 1, column1 + ColumnIndex - 1)
        End Get
        Set(value As Object)
            sheet.SetCell(row1 + RowIndex - 1, column1 + ColumnIndex - 1, value)
        End Set
    End Property

    ''' <summary>
    ''' The top left cell's value as text; "" when empty.
    ''' </summary>
    Public ReadOnly Property Text As String
        Get
            Dim value As Object = sheet.GetCell(row1, column1)
            Return If(value Is Nothing, "", CStr(value))
        End Get
    End Property

    Public Sub Clear()
        For row As Integer = row1 To row2
            For column As Integer = column1 To column2
                sheet.SetCell(row, column, Nothing)
            Next
        Next
    End Sub
End Class
