' Stand-in for Microsoft Excel: the Excel.Application automation server and its interop assembly
' Microsoft.Office.Interop.Excel, which can't be had here. Only the members microSHAKE/3D calls.
' It keeps workbooks, sheets, cell values and chart settings as given; made visible, it shows
' what was built by writing each sheet as "<sheet name>.csv" (the cells' text, UTF-8) into a new
' folder under <temp>/Excel, and prints that folder.
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Text

<ProgId("Excel.Application")>
Public Class Application
    Private shown As Boolean

    ''' <summary>
    ''' Excel 2010 (14) and later chart any number of rows; so does this stand-in.
    ''' </summary>
    Public ReadOnly Property Version As String = "16.0"

    Public ReadOnly Property Workbooks As New Workbooks

    Public Property Visible As Boolean
        Get
            Return shown
        End Get
        Set(value As Boolean)
            shown = value
            If shown Then
                For Each book As Workbook In Workbooks.books
                    book.WriteCsv(Path.Combine(Path.GetTempPath(), "Excel", Date.Now.ToString("yyyyMMdd-HHmmss-fff") & "-" & book.name))
                Next
            End If
        End Set
    End Property
End Class

Public Class Workbooks
    Friend ReadOnly books As New List(Of Workbook)

    Public Function Add() As Workbook
        Dim book As New Workbook("Book" & (books.Count + 1).ToString)
        books.Add(book)
        Return book
    End Function
End Class

Public Class Workbook
    Friend ReadOnly name As String
    Public ReadOnly Property Worksheets As Sheets

    Friend Sub New(name As String)
        Me.name = name
        Worksheets = New Sheets(Me)
        Worksheets.Add()
    End Sub

    Friend Sub WriteCsv(folder As String)
        Directory.CreateDirectory(folder)
        For Each sheet As Worksheet In Worksheets.list
            File.WriteAllText(Path.Combine(folder, sheet.Name & ".csv"), sheet.ToCsv(), New UTF8Encoding(True))
        Next
        Console.WriteLine("Excel stand-in: sheets written to " & folder)
    End Sub
End Class

Public Class Sheets
    Friend ReadOnly list As New List(Of Worksheet)
    Private ReadOnly book As Workbook
    Private active As Worksheet
    Private made As Integer

    Friend Sub New(book As Workbook)
        Me.book = book
    End Sub

    ''' <summary>
    ''' As in Excel, the new sheet goes in before the active one, is named SheetN and becomes active.
    ''' </summary>
    Public Function Add() As Object
        made += 1
        Dim sheet As New Worksheet(book, "Sheet" & made.ToString)
        list.Insert(If(active Is Nothing, 0, list.IndexOf(active)), sheet)
        active = sheet
        Return sheet
    End Function
End Class
