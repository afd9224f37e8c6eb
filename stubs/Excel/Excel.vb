' Stand-in for Microsoft Excel, which this machine lacks: a host program that is not rebuilt here.
' It serves only the members that Invoicing calls (RepCustomize and ExcelCommon.ExcelFileOpen):
' opening a workbook, reading its defined names with ClosedXML, and "showing" it, which writes
' one line naming the file to standard output.
Imports System.Runtime.InteropServices
Imports ClosedXML.Excel

<ProgId("Excel.Application")>
Public Class Application
    Public ReadOnly Property Workbooks As New Workbooks

    Public Property Visible As Boolean
        Get
            Return _visible
        End Get
        Set(value As Boolean)
            _visible = value
            If value Then
                For Each book As Workbook In Workbooks.Opened
                    Console.WriteLine("Excel: " & book.FullName)
                Next
            End If
        End Set
    End Property
    Private _visible As Boolean

    Public Sub Quit()
        Workbooks.Close()
    End Sub
End Class

Public Class Workbooks
    Friend ReadOnly Opened As New List(Of Workbook)

    ''' <summary>Reads the file; one that cannot be read fails here.</summary>
    Public Function Open(Filename As String) As Workbook
        Dim book As New Workbook(Filename)
        Opened.Add(book)
        Return book
    End Function

    Public Sub Close()
        Opened.Clear()
    End Sub
End Class

Public Class Workbook
    Public ReadOnly FullName As String
    Public ReadOnly Names As New Names

    Friend Sub New(path As String)
        FullName = IO.Path.GetFullPath(path)
        Using book As New XLWorkbook(FullName)
            ' Workbook names by name, sheet names as Sheet!Name, as Excel lists them.
            For Each n As IXLNamedRange In book.NamedRanges
                Names.List.Add(New Name With {.Name = n.Name})
            Next
            For Each sheet As IXLWorksheet In book.Worksheets
                For Each n As IXLNamedRange In sheet.NamedRanges
                    Names.List.Add(New Name With {.Name = sheet.Name & "!" & n.Name})
                Next
            Next
        End Using
    End Sub
End Class

Public Class Names
    Friend ReadOnly List As New List(Of Name)

    Public ReadOnly Property Count As Integer
        Get
            Return List.Count
        End Get
    End Property

    ''' <summary>Counted from 1, as in Excel.</summary>
    Default Public ReadOnly Property Item(Index As Integer) As Name
        Get
            Return List(Index - 1)
        End Get
    End Property
End Class

Public Class Name
    Public Property Name As String
End Class
