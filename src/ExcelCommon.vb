' Detects whether an Excel file is in use by renaming it away and back, and opens a workbook in a
' visible Excel instance through late-bound COM.
Imports System.IO
Imports ClosedXML.Excel
Public Class ExcelCommon
    ''' <summary>
    ''' Excelファイルが開かれているかチェック
    ''' </summary>
    Public Shared Function ExcelUsingCheck(ByVal sFilePath As String) As Boolean
        Dim file As FileInfo = New IO.FileInfo(sFilePath)
        Dim strFileName As String = file.Name
        Dim Result As Boolean = False

        ' A missing file is reported as not in use.
        If (file.Exists) Then

            Try
                ' Any exception from either rename, such as a lock held by another process, marks
                ' the file as in use.
                file.MoveTo(Path.Combine(file.DirectoryName, file.Name + ".BK"))
                file.MoveTo(Path.Combine(file.DirectoryName, strFileName))
            Catch ex As Exception
                Result = True
            End Try

        End If

        Return Result
    End Function

    ''' <summary>  
    ''' Excelでファイルを開く  
    ''' </summary>  
    Public Shared Sub ExcelFileOpen(ByVal sFilePath As String)
        Dim objWBook As Object
        Dim objExcel As Object

        ' This needs Excel registered for COM, and the members below are resolved only at run
        ' time.
        objExcel = CreateObject("Excel.Application")

        objWBook = objExcel.workbooks
        objWBook.open(sFilePath)

        objExcel.visible = True
    End Sub

End Class
