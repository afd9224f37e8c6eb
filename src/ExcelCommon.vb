Imports System.IO
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports ClosedXML.Excel
Public Class ExcelCommon
    ''' <summary>
    ''' 엑셀 파일 열려있는지 체크
    ''' </summary>
    Public Shared Function ExcelUsingCheck(ByVal sFilePath As String) As Boolean
        Dim file As FileInfo = New IO.FileInfo(sFilePath)
        ' Kept before renaming, because MoveTo repoints file, so file.Name becomes the .BK name.
        Dim strFileName As String = file.Name
        Dim Result As Boolean = False

        ' A missing file reports False.
        If (file.Exists) Then

            Try
                file.MoveTo(Path.Combine(file.DirectoryName, file.Name + ".BK"))
                file.MoveTo(Path.Combine(file.DirectoryName, strFileName))
            Catch ex As Exception
                ' Any rename failure counts as locked, not only a sharing conflict.
                Result = True
                Err.Clear()
            End Try

        End If

        Return Result
    End Function

    ''' <summary>  
    ''' 엑셀에서 파일 열기  
    ''' </summary>  
    Public Shared Sub ExcelFileOpen(ByVal sFilePath As String)
        Dim objWBook As Object
        Dim objExcel As Object

        objExcel = CreateObject("Excel.Application")

        objWBook = objExcel.workbooks
        objWBook.open(sFilePath)

        objExcel.visible = True
    End Sub

End Class
