' Holds the program's single shared SQLite connection and small helpers that work on five tables
' through it. The public constants select a table, and the same number indexes three parallel
' arrays giving the table name, its integer key column and the highest key allowed. dbOpen must
' succeed before GetBlankNo or IsExistNo is called, since both use objConnect directly. dbClose
' ends its use and tolerates a connection that was never made.
Option Strict On
Option Explicit On

Imports System.Data.SQLite
Imports System.IO

Public Class dbCommon
    ''' <summary>
    ''' Set only by dbOpen when the database file exists, and stays Nothing otherwise.
    ''' </summary>
    Public Shared objConnect As SQLiteConnection
    Public Const CLIENT_MASTER As Integer = 0
    Public Const PRODUCT_MASTER As Integer = 1
    Public Const LOT_MASTER As Integer = 2
    Public Const DENPYOU_DATA As Integer = 3
    Public Const REPORT_CONFIG As Integer = 4

    Private Shared aryTableName() As String = {
        "ClientMaster",
        "ProductMaster",
        "LotMaster",
        "DenpyouData",
        "ReportConfig"
    }

    Private Shared aryKeyName() As String = {
        "CompanyNo",
        "ProductNo",
        "LotNo",
        "DenpyouNo",
        "ReportNo"
    }

    ''' <summary>
    ''' Highest usable key per table: DenpyouData allows five digits and the others allow four.
    ''' </summary>
    Private Shared aryMax() As Integer = {
        9999,
        9999,
        9999,
        99999,
        9999
    }

    Public Shared Function dbOpen() As Boolean
        Dim bResult As Boolean = False
        ' A relative path, so the file is looked up in the process's current directory.
        Dim sConnectStr As String = "Invoicing.db"

        Try
            ' A missing file is not created; the method returns False without opening anything or
            ' showing a message.
            If File.Exists(sConnectStr) Then
                objConnect = New SQLiteConnection

                objConnect.ConnectionString = "Data Source=" & sConnectStr
                objConnect.Open()
                bResult = True
            End If
        Catch ex As Exception
            MessageBox.Show("データベースのオープンに失敗しました", "DBオープンエラー",
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return bResult
    End Function

    Public Shared Sub dbClose()
        ' Nothing when dbOpen found no file, and the menu closes itself.
        If objConnect Is Nothing Then Exit Sub
        If objConnect.State = ConnectionState.Open Then
            objConnect.Close()
        End If
        objConnect.Dispose()
    End Sub

    ''' <summary>
    ''' Returns the smallest positive key not yet used in the chosen table, or 0 when that number
    ''' would exceed the table's maximum. Keys are read in ascending order while a counter starting
    ''' at 1 tracks them, and the first key that differs from the counter marks a gap. Example: keys
    ''' 1, 2, 4 step the counter to 3, key 4 differs, and 3 is returned. An empty table gives 1, and
    ''' keys 1 through 9999 in ClientMaster give 10000, which is returned as 0.
    ''' </summary>
    Public Shared Function GetBlankNo(iDataType As Integer) As Integer
        Dim iResult As Integer = 1
        Dim sSql As String = ""

        sSql &= "SELECT " & aryKeyName(iDataType) & " As No "
        sSql &= "  FROM " & aryTableName(iDataType)
        sSql &= " ORDER BY " & aryKeyName(iDataType)

        Dim cmd As SQLiteCommand
        cmd = objConnect.CreateCommand
        cmd.CommandText = sSql

        Dim dr As SQLiteDataReader
        dr = cmd.ExecuteReader
        Dim iNo As Integer
        While dr.Read
            iNo = CInt(dr("No"))
            If iResult <> iNo Then
                Exit While
            End If
            iResult += 1
        End While
        dr.Close()

        If iResult > aryMax(iDataType) Then
            iResult = 0
        End If
        Return iResult
    End Function

    ''' <summary>
    ''' Returns True when at least one row has the given key. Str puts a leading space before
    ''' non-negative numbers, which the SQL ignores.
    ''' </summary>
    Public Shared Function IsExistNo(iDataType As Integer, iNo As Integer) As Boolean
        Dim bResult As Boolean = False
        Dim sSql As String = ""

        sSql &= "SELECT " & aryKeyName(iDataType)
        sSql &= "  FROM " & aryTableName(iDataType)
        sSql &= " WHERE " & aryKeyName(iDataType) & " = " & Str(iNo)

        Dim cmd As SQLiteCommand
        cmd = objConnect.CreateCommand
        cmd.CommandText = sSql

        Dim dr As SQLiteDataReader
        dr = cmd.ExecuteReader
        While dr.Read
            bResult = True
        End While
        dr.Close()

        Return bResult
    End Function
End Class
