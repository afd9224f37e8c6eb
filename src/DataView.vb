' Lists the records of the DenpyouData table in LstDenpyoList and carries out every action on
' them. Users can search by customer and print dates, open a detail form to add or edit, delete a
' record together with its rows in three related tables inside one transaction, pass checked
' numbers to a print form, and write a summary workbook with ClosedXML. DataDisplay is the only
' place the list is rebuilt, and each action that can change data calls it after its dialog or
' delete finishes, which also refreshes the DenpyoCnt count used by the add button.
' CreateCustomerCmb must run before any search, because the company filter maps the combo index
' through the iCompanyNo array that it fills. The summary workbook is built page by page from a
' template sheet, with 28 rows per page and a fresh copy of the template made whenever the row
' counter passes that limit.
Option Compare Text
Imports System.Data.SQLite
Imports ClosedXML.Excel

Public Class DataView
    ''' <summary>
    ''' Company numbers in the order CreateCustomerCmb read them; combo index n maps to element n -
    ''' 1 because combo index 0 is the blank entry.
    ''' </summary>
    Private iCompanyNo() As Integer
    ''' <summary>
    ''' Set by MouseDown on the second press of a double-click so ItemCheck can cancel the check
    ''' toggle that press would cause; MouseDoubleClick clears it again.
    ''' </summary>
    Private gbDClick As Boolean = False
    Private gProdTable As DataTable
    Public Property RowFilter
    ''' <summary>
    ''' Number of rows the last DataDisplay loaded into the list, so after a filtered search it
    ''' counts only the matching rows.
    ''' </summary>
    Private DenpyoCnt As Integer

    ''' <summary>
    ''' By this point MouseDown and ItemCheck have kept the check state unchanged, so the
    ''' double-click only opens the detail form.
    ''' </summary>
    Private Sub LstDenpyoList_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles LstDenpyoList.MouseDoubleClick
        CallDetailView()
        gbDClick = False
    End Sub
    '---------------------------------------------------------------------------------------
    '   機能：伝票詳細画面呼出し
    '   引数：なし
    '   戻値: なし
    '---------------------------------------------------------------------------------------
    Private Sub CallDetailView()
        Dim DtList As DataDetail
        Dim aTemp As String
        Dim iDocNo As Integer
        DtList = New DataDetail
        '未選択エラーチェック
        If LstDenpyoList.SelectedItems.Count = 0 Then
            MessageBox.Show("伝票データが選択されていません。" & ControlChars.CrLf &
                            "一覧リストから参照、編集するデータを選択してください。",
                            "データ未選択エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        '伝票№設定
        aTemp = Me.LstDenpyoList.SelectedItems.Item(0).Text
        Try
            ' List text is the number padded to five digits, such as 00042, which Integer.Parse
            ' reads back as 42; text that will not parse falls back to 0, the same value BtnAdd
            ' passes.
            iDocNo = Integer.Parse(aTemp)
        Catch ex As Exception
            iDocNo = 0
        End Try
        ' The number is set before the modal dialog opens.
        DtList.SetDenpyoNo(iDocNo)
        DtList.StartPosition = FormStartPosition.CenterParent
        ' Modal, so DataDisplay below runs only after the detail form closes and shows any edits
        ' made there.
        DtList.ShowDialog()
        DtList.Dispose()
        '一覧表示
        DataDisplay()
    End Sub
    '---------------------------------------------------------------------------------------
    '   機能：追加ボタンクリック時の処理
    '   引数：sender  : コントロールオブジェクト
    '         e       : eventArgsクラスのインスタンス
    '   戻値: なし
    '---------------------------------------------------------------------------------------
    Private Sub BtnAdd_Click(sender As Object, e As EventArgs) Handles BtnAdd.Click
        Dim DtList As DataDetail

        'デモ版制限処理---
        If DenpyoCnt >= 5 Then
            ' Reached when DenpyoCnt, the row count from the last DataDisplay, is five or more;
            ' because that count follows the active search filter, a narrower search shows fewer
            ' rows here.
            MsgBox("デモ版で登録可能な伝票件数は5件までです。", vbOKOnly, "デモ版")
            Exit Sub
        End If
        '----------------

        DtList = New DataDetail
        ' Passes 0 where CallDetailView passes the selected row's number to the same method.
        DtList.SetDenpyoNo(0)
        DtList.StartPosition = FormStartPosition.CenterParent
        DtList.ShowDialog()
        DtList.Dispose()
        '一覧表示
        DataDisplay()

    End Sub
    '---------------------------------------------------------------------------------------
    '   機能：削除ボタンクリック時の処理
    '   引数：sender  : コントロールオブジェクト
    '         e       : eventArgsクラスのインスタンス
    '   戻値: なし
    '---------------------------------------------------------------------------------------
    Private Sub BtnDel_Click(sender As Object, e As EventArgs) Handles BtnDel.Click
        Dim iDocNo As Integer
        Dim sDenpyouName As String
        '未選択エラーチェック
        If LstDenpyoList.SelectedItems.Count = 0 Then
            MessageBox.Show("伝票データが選択されていません。" & ControlChars.CrLf &
                                "一覧リストから削除するデータを選択してください。",
                            "データ未選択エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        '選択伝票情報取得
        '件名
        sDenpyouName = LstDenpyoList.SelectedItems.Item(0).SubItems(1).Text
        '伝票№(数値)
        iDocNo = CInt(LstDenpyoList.SelectedItems.Item(0).Text)
        '削除確認
        If MessageBox.Show("選択した伝票を削除しますか？" & ControlChars.CrLf & ControlChars.CrLf & "伝票No：" & Format(iDocNo, "00000") & ControlChars.CrLf & "件名：" & sDenpyouName, "削除確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.Yes Then
            ' Runs only after the user answers Yes, with No as the default button; the list is
            ' redrawn whether or not the delete succeeded, so it matches the database either way.
            If DataDelete(iDocNo) Then
                MessageBox.Show("削除しました。", "削除完了", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show("削除に失敗しました。", "削除失敗", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            '一覧表示
            DataDisplay()
        End If

    End Sub
    '---------------------------------------------------------------------------------------
    '   機能：データ削除の処理
    '   引数：iDocNo    : 伝票№
    '   戻値: 成功/失敗
    '---------------------------------------------------------------------------------------
    Private Function DataDelete(iDocNo As Integer) As Boolean
        ' Deletes in a fixed order, DenpyouData, MeisaiData, SeikyuData and NouhinData, under one
        ' transaction; the helpers report failure through their return value instead of throwing,
        ' so each result is checked and the first False rolls back every earlier delete.
        Dim Tran As SQLiteTransaction = Nothing
        '処理成功/失敗フラグ
        Dim bRet As Boolean = False

        'トランザクション開始
        Tran = objConnect.BeginTransaction

        '------Tableデータ登録----
        '伝票データのDelete文
        bRet = DenpyouDataDelete(iDocNo)
        If bRet = False Then
            Tran.Rollback()
            DataDelete = bRet
            Exit Function
        End If
        '明細データのDelete文
        bRet = MeisaiDataDelete(iDocNo)
        If bRet = False Then
            Tran.Rollback()
            DataDelete = bRet
            Exit Function
        End If
        '請求データのDelete文
        bRet = SeikyuDataDelete(iDocNo)
        If bRet = False Then
            Tran.Rollback()
            DataDelete = bRet
            Exit Function
        End If
        '納品データのDelete文
        bRet = NouhinDataDelete(iDocNo)
        If bRet = False Then
            Tran.Rollback()
            DataDelete = bRet
            Exit Function
        End If

        ' Committed only when all four deletes returned True, so bRet is True here.
        Tran.Commit()
        DataDelete = bRet

    End Function
    '----------------------------------------------------------------------------------------
    '  機能：伝票データのDelete文
    '  引数：
    '       iDocNo     : 伝票№
    '  戻値: 成功/失敗
    '----------------------------------------------------------------------------------------
    Private Function DenpyouDataDelete(iDocNo) As Boolean
        Dim bRet As Boolean = False
        Dim objCmd As SQLiteCommand = objConnect.CreateCommand()
        ' Any exception from the command becomes False so DataDelete can roll back; a WHERE that
        ' matches no row still counts as success.
        Try
            Dim sql As String = ""
            sql += "DELETE FROM DenpyouData"
            sql += " WHERE DenpyouNo = @DENPYONO"
            objCmd.CommandText = sql
            ' The number is bound as a parameter, so it never becomes part of the SQL text.
            objCmd.Parameters.Add(New SQLiteParameter("@DENPYONO", iDocNo))
            objCmd.ExecuteNonQuery()
            bRet = True
        Catch ex As Exception
            bRet = False
        End Try
        DenpyouDataDelete = bRet
    End Function

    '----------------------------------------------------------------------------------------
    '  機能：明細データのDelete文
    '  引数：
    '       iDocNo     : 伝票№
    '  戻値: 成功/失敗
    '----------------------------------------------------------------------------------------
    Private Function MeisaiDataDelete(iDocNo) As Boolean
        Dim bRet As Boolean = False
        Dim objCmd As SQLiteCommand = objConnect.CreateCommand()
        ' Same pattern as DenpyouDataDelete; removes every MeisaiData line with this number, and a
        ' record can have several, as the summary printing loop shows.
        Try
            Dim sql As String = ""
            sql += "DELETE FROM MeisaiData"
            sql += " WHERE DenpyouNo = @DENPYONO"
            objCmd.CommandText = sql
            objCmd.Parameters.Add(New SQLiteParameter("@DENPYONO", iDocNo))
            objCmd.ExecuteNonQuery()
            bRet = True
        Catch ex As Exception
            bRet = False
        End Try
        MeisaiDataDelete = bRet
    End Function
    '----------------------------------------------------------------------------------------
    '  機能：請求データのDelete文
    '  引数：
    '       iDocNo     : 伝票№
    '  戻値: 成功/失敗
    '----------------------------------------------------------------------------------------
    Private Function SeikyuDataDelete(iDocNo) As Boolean
        Dim bRet As Boolean = False
        Dim objCmd As SQLiteCommand = objConnect.CreateCommand()
        ' Same pattern, removing the SeikyuData rows that share the number.
        Try
            Dim sql As String = ""
            sql += "DELETE FROM SeikyuData"
            sql += " WHERE DenpyouNo = @DENPYONO"
            objCmd.CommandText = sql
            objCmd.Parameters.Add(New SQLiteParameter("@DENPYONO", iDocNo))
            objCmd.ExecuteNonQuery()
            bRet = True
        Catch ex As Exception
            bRet = False
        End Try
        SeikyuDataDelete = bRet

    End Function
    '----------------------------------------------------------------------------------------
    '  機能：納品データのDelete文
    '  引数：
    '       iDocNo     : 伝票№
    '  戻値: 成功/失敗
    '----------------------------------------------------------------------------------------
    Private Function NouhinDataDelete(iDocNo) As Boolean
        Dim bRet As Boolean = False
        Dim objCmd As SQLiteCommand = objConnect.CreateCommand()
        ' Same pattern, removing the NouhinData rows that share the number.
        Try
            Dim sql As String = ""
            sql += "DELETE FROM NouhinData"
            sql += " WHERE DenpyouNo = @DENPYONO"
            objCmd.CommandText = sql
            objCmd.Parameters.Add(New SQLiteParameter("@DENPYONO", iDocNo))
            objCmd.ExecuteNonQuery()
            bRet = True
        Catch ex As Exception
            bRet = False
        End Try
        NouhinDataDelete = bRet

    End Function

    '---------------------------------------------------------------------------------------
    '   機能: 一覧選択チェック
    '   引数:なし
    '   戻値:　成功/失敗
    '---------------------------------------------------------------------------------------
    Private Function DataSelectedCheck() As Boolean
        ' Looks at highlighted rows, while DataCheckedCheck looks at check boxes; printing works
        ' from check boxes, and editing and deleting work from the selection.
        Dim bRet As Boolean = False
        If LstDenpyoList.SelectedItems.Count >= 1 Then
            bRet = True
        End If

        DataSelectedCheck = bRet

    End Function
    '---------------------------------------------------------------------------------------
    '   機能: 一覧チェックついているかチェックする
    '   引数:なし
    '   戻値:　成功/失敗
    '---------------------------------------------------------------------------------------
    Private Function DataCheckedCheck() As Boolean
        Dim bRet As Boolean = False
        ' Stops at the first checked item, since only whether any exists matters.
        For Each lstItem As ListViewItem In LstDenpyoList.CheckedItems
            bRet = True
            Exit For
        Next
        DataCheckedCheck = bRet
    End Function
    '---------------------------------------------------------------------------------------
    '   機能：伝票印刷ボタンクリック時処理
    '   引数：sender  : コントロールオブジェクト
    '         e       : eventArgsクラスのインスタンス
    '   戻値: なし
    '---------------------------------------------------------------------------------------
    Private Sub BtnPrint_Click(sender As Object, e As EventArgs) Handles BtnPrint.Click
        Dim DenpyoList As List(Of Integer) = New List(Of Integer)
        '未選択エラーチェック
        If DataCheckedCheck() = False Then
            MessageBox.Show("印刷するデータにチェックをつけてください。",
                            "未選択エラー", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        'チェック伝票№をリストに格納
        For Each lstItem As ListViewItem In LstDenpyoList.CheckedItems
            ' Every checked row is collected, whether or not it is highlighted; the padded list
            ' text is parsed back to its number.
            DenpyoList.Add(Integer.Parse(lstItem.Text))
        Next
        '印刷帳票の選択
        Dim OutDocument As New OutputCheck
        ' The numbers are handed to OutputCheck before it is shown modally, and the list is
        ' redrawn once it closes.
        OutDocument.DenpyoList = DenpyoList
        OutDocument.StartPosition = FormStartPosition.CenterParent
        OutDocument.ShowDialog()
        OutDocument.Dispose()
        '一覧再表示
        DataDisplay()
    End Sub

    '---------------------------------------------------------------------------------------
    '   機能：一覧リストチェック時処理
    '   引数：sender  : コントロールオブジェクト
    '         e       : eventArgsクラスのインスタンス
    '   戻値: なし
    '---------------------------------------------------------------------------------------
    Private Sub LstDenpyoList_ItemCheck(sender As Object, e As ItemCheckEventArgs) Handles LstDenpyoList.ItemCheck
        ' The new state is inverted only while the double-click flag is set, which leaves the
        ' check box as it was; single clicks toggle normally.
        If gbDClick Then
            If e.NewValue = CheckState.Checked Then
                'チェックを外す
                e.NewValue = CheckState.Unchecked
            Else
                'チェックをいれる
                e.NewValue = CheckState.Checked
            End If
        End If
    End Sub
    '---------------------------------------------------------------------------------------
    '   機能：一覧リストクリック処理
    '   引数：sender  : コントロールオブジェクト
    '         e       : eventArgsクラスのインスタンス
    '   戻値: なし
    '---------------------------------------------------------------------------------------
    Private Sub LstDenpyoList_MouseDown(sender As Object, e As MouseEventArgs) Handles LstDenpyoList.MouseDown
        ' Reset on every press so a flag left by an earlier double-click cannot affect a later
        ' single click; e.Clicks is 2 only on the second press of a double-click.
        gbDClick = False
        If e.Clicks = 2 Then
            gbDClick = True
        End If
    End Sub

    '---------------------------------------------------------------------------------------
    '   機能：初期表示
    '   引数：sender  : コントロールオブジェクト
    '         e       : eventArgsクラスのインスタンス
    '   戻値: なし
    '---------------------------------------------------------------------------------------
    Private Sub DataView_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' CreateCustomerCmb fills the combo and iCompanyNo before the first DataDisplay; that
        ' first display is unfiltered and ignores the search controls.
        Call SetButtonToolTip(Me)
        '顧客コンボ作成
        CreateCustomerCmb()
        '一覧表示
        DataDisplay()
        FormBorderStyle = FormBorderStyle.FixedSingle
    End Sub
    '---------------------------------------------------------------------------------------
    '   機能：戻るボタンクリック時処理
    '   引数：sender  : コントロールオブジェクト
    '         e       : eventArgsクラスのインスタンス
    '   戻値: なし
    '---------------------------------------------------------------------------------------
    Private Sub BtnBack_Click(sender As Object, e As EventArgs) Handles BtnBack.Click
        Me.Close()
    End Sub
    '---------------------------------------------------------------------------------------
    '   機能：一覧表示
    '   引数：
    '         bRefine    : 検索ボタン使用の有無
    '   戻値：処理成功/失敗
    '---------------------------------------------------------------------------------------
    Private Function DataDisplay(Optional bRefine As Boolean = False) As Boolean
        ' Builds one SELECT over DenpyouData joined to ClientMaster and fills the list from it.
        ' With bRefine False no filter is applied; otherwise each search control that is set adds
        ' a bracketed condition and its named parameter. The only return is True, and errors from
        ' the query are not caught here.
        Dim mySQLData As SQLiteDataAdapter
        Dim sql As String
        Dim SubWhere As String
        Dim column As Integer
        Dim ColVal As String
        Dim iRow As Integer
        Dim Table As DataTable = New DataTable
        Dim YMD As Integer
        Dim SeikyuPrintDay As String
        Dim NouhinPrintDay As String
        Dim SeikyuNoPrint As String
        Dim NouhinNoPrint As String
        Dim Params As New List(Of SQLiteParameter)
        sql = ""
        SubWhere = ""
        SeikyuPrintDay = ""
        NouhinPrintDay = ""
        SeikyuNoPrint = ""
        NouhinNoPrint = ""
        If bRefine Then
            '検索＿顧客先
            If CmbCustomerName.SelectedIndex > 0 Then
                SubWhere = SubWhere & "(DD.CompanyNo = @COMPANYNO)"
                ' Combo index 0 is the blank entry, so index 3 reads iCompanyNo(2), the third
                ' company CreateCustomerCmb loaded.
                Params.Add(New SQLiteParameter("@COMPANYNO", iCompanyNo(CmbCustomerName.SelectedIndex - 1)))
            End If
            '検索＿請求書発行日_自
            If DtSeiPrintDayS.Checked Then
                ' Bounds are compared as integers built by DateToYmd, the same digit layout the
                ' print dates are shown in below.
                YMD = DateToYmd(DtSeiPrintDayS.Value)
                SeikyuPrintDay = SeikyuPrintDay & "(DD.SeikyuPrintDate >= @SEIPRINTS)"
                Params.Add(New SQLiteParameter("@SEIPRINTS", YMD))
            End If
            '検索＿請求書発行日_至
            If DtSeiPrintDayE.Checked Then
                YMD = DateToYmd(DtSeiPrintDayE.Value)
                If SeikyuPrintDay <> "" Then
                    SeikyuPrintDay = SeikyuPrintDay & " AND "
                End If
                SeikyuPrintDay = SeikyuPrintDay & "(DD.SeikyuPrintDate <= @SEIPRINTE)"
                Params.Add(New SQLiteParameter("@SEIPRINTE", YMD))
            End If
            '検索未発行請求書用
            If ChkSeiNoPrint.Checked Then
                ' Takes effect only together with a date bound: it is joined into the WHERE clause
                ' only inside the SeikyuPrintDay branch, so on its own this checkbox adds no
                ' condition.
                SeikyuNoPrint = "(DD.SeikyuPrintDate Is NULL)"
            End If
            '検索＿納品書発行日_自
            If DtNouPrintDayS.Checked Then
                YMD = DateToYmd(DtNouPrintDayS.Value)
                NouhinPrintDay = NouhinPrintDay & "(DD.NouhinPrintDate >= @NOUPRINTS)"
                Params.Add(New SQLiteParameter("@NOUPRINTS", YMD))
            End If
            '検索＿納品書発行日_至
            If DtNouPrintDayE.Checked Then
                YMD = DateToYmd(DtNouPrintDayE.Value)
                If NouhinPrintDay <> "" Then
                    NouhinPrintDay = NouhinPrintDay & " And "
                End If
                NouhinPrintDay = NouhinPrintDay & "(DD.NouhinPrintDate <= @NOUPRINTE)"
                Params.Add(New SQLiteParameter("@NOUPRINTE", YMD))
            End If
            '検索未発行納品書用
            If ChkNouNoPrint.Checked Then
                NouhinNoPrint = "(DD.NouhinPrintDate Is NULL)"
            End If
        End If
        '伝票データのSelect文作成
        sql += "Select DD.DenpyouNo,"
        ' IFNULL turns missing titles and company names into empty strings, so CStr in the fill
        ' loop never meets DBNull for these columns.
        sql += "       IFNULL(DD.Title, '') AS Title,"
        sql += "       IFNULL(CM.CompanyName, '') CompanyName,"
        sql += "       DD.SeikyuPrintDate,"
        sql += "       DD.NouhinPrintDate "
        sql += " FROM  DenpyouData AS DD "
        ' The outer join keeps records whose company number has no ClientMaster row; they show an
        ' empty company name.
        sql += " LEFT OUTER JOIN ClientMaster AS CM "
        sql += " ON    DD.CompanyNo = CM.CompanyNo"
        ' With both Seikyu bounds (A, B) and the unprinted box (C) set, this produces (((A) AND
        ' (B)) OR (C)), so unprinted records are kept alongside the date range.
        If SeikyuPrintDay <> "" Then
            If SubWhere <> "" Then SubWhere &= " AND "
            If SeikyuNoPrint <> "" Then
                SubWhere = SubWhere &
                                "((" & SeikyuPrintDay & ") OR " & SeikyuNoPrint & ")"
            Else
                SubWhere = SubWhere & "(" & SeikyuPrintDay & ")"
            End If
        End If
        ' The NouhinPrintDate conditions follow the same rule and are ANDed with any earlier ones.
        If NouhinPrintDay <> "" Then
            If SubWhere <> "" Then SubWhere &= " AND "
            If NouhinNoPrint <> "" Then
                SubWhere = SubWhere &
                                "((" & NouhinPrintDay & ") OR " & NouhinNoPrint & ")"
            Else
                SubWhere = SubWhere & "(" & NouhinPrintDay & ")"
            End If
        End If
        If SubWhere <> "" Then
            sql += " WHERE " & SubWhere
        End If

        mySQLData = New SQLiteDataAdapter(sql, objConnect)
        ' Parameters were collected in step with the text, so only names that appear in the WHERE
        ' clause are added.
        mySQLData.SelectCommand.Parameters.AddRange(Params.ToArray())
        mySQLData.Fill(Table)
        ' Cleared only after Fill returns, so a query that throws leaves the previous rows on
        ' screen.
        LstDenpyoList.Items.Clear()

        ' Rows are added in order, so iRow is the index of the item just created for the current
        ' DataRow, and its sub-items are appended to that item.
        iRow = 0
        For Each r As DataRow In Table.Rows
            column = 0
            For Each col As DataColumn In Table.Columns
                If column = 0 Then
                    ' The first column is the number padded to five digits, for example 42 becomes
                    ' 00042, and becomes the item text that the other handlers parse back.
                    ColVal = Format(r(col), "00000")
                    LstDenpyoList.Items.Add(ColVal, column)
                Else
                    ColVal = ""
                    ' Columns 3 and 4 are the print dates; an empty ToString means DBNull and
                    ' leaves the cell blank, and otherwise the mask inserts slashes after the
                    ' fourth and sixth digits of the eight-digit value.
                    If column = 3 Or column = 4 Then
                        If r(column).ToString <> "" Then
                            ColVal = Format(r(column), "0000/00/00")
                        End If
                    Else
                        ColVal = CStr(r(column))
                    End If
                    LstDenpyoList.Items(iRow).SubItems.Add(ColVal)

                End If
                column += 1
            Next
            iRow += 1
        Next
        DenpyoCnt = iRow

        Return True

    End Function
    '---------------------------------------------------------------------------------------
    '   機能：顧客コンボを作成
    '   引数：なし
    '   戻値: なし
    '---------------------------------------------------------------------------------------
    Private Function CreateCustomerCmb() As Boolean
        Dim sql As String = ""
        Dim reader As SQLiteDataReader
        Dim i As Integer

        sql += "SELECT CompanyNo, "
        sql += "       IFNULL(CompanyName, '') AS CompanyName"
        sql += "  FROM ClientMaster"
        sql += " ORDER BY CompanyNo"

        Dim Command As SQLiteCommand = objConnect.CreateCommand()
        Command.CommandText = sql
        reader = Command.ExecuteReader()

        CmbCustomerName.Items.Clear()
        ' The blank first entry means no company filter; DataDisplay treats index 0 as unset.
        CmbCustomerName.Items.Add("")
        i = 0
        ' Sized to one element up front so the array exists even when ClientMaster is empty; each
        ' loop pass then grows it to i + 1 elements, keeping earlier values.
        ReDim iCompanyNo(i)
        Do While reader.Read()
            ' IFNULL in the query means column 1 is never NULL when GetString reads it.
            CmbCustomerName.Items.Add(reader.GetString(1))
            ReDim Preserve iCompanyNo(i)
            iCompanyNo(i) = CInt(reader.GetValue(0))
            i += 1
        Loop
        reader.Close()

        CreateCustomerCmb = True
    End Function

    Private Sub BtnSearch_Click(sender As Object, e As EventArgs) Handles BtnSearch.Click
        '一覧表示
        DataDisplay(True)
    End Sub

    ''' <summary>
    ''' Packs a date as year * 10000 + month * 100 + day, giving eight digits whose numeric order
    ''' matches calendar order, so the &gt;= and &lt;= filters in DataDisplay can compare plain
    ''' integers.
    ''' </summary>
    Private Function DateToYmd(dDataVal As Date) As Integer
        Dim nYyyy As Integer = dDataVal.Year
        Dim nMM As Integer = dDataVal.Month
        Dim nDD As Integer = dDataVal.Day
        Dim YMD As Integer = nYyyy * 10000 + nMM * 100 + nDD

        Return YMD
    End Function

    Private Sub LstDenpyoList_SelectedIndexChanged(sender As Object, e As EventArgs) Handles LstDenpyoList.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Copies the template sheet into a new page, sets it up for printing, and fills its header
    ''' cells from the current search controls and MyCompanyMaster. BtnTotalPrint calls it once at
    ''' the start and again each time its row counter passes 28.
    ''' </summary>
    Private Function CreateWorkSheet(InputWorkBook As IXLWorkbook, InputWorkSheet As IXLWorksheet) As IXLWorksheet
        Dim SheetName As String = "合計表_"
        Dim NewName As String
        Dim newSheet As IXLWorksheet
        Dim Reader As SQLiteDataReader
        Dim sMyCompanyName As String
        Dim sInvoiceNumber As String
        Dim SheetCnt As Integer

        ' When the workbook holds only the START, Template and END sheets, the first copy is named
        ' 合計表_1, and each later copy takes the next number because every copy raises the count.
        SheetCnt = InputWorkBook.Worksheets.Count - 2
        NewName = SheetName & SheetCnt.ToString
        InputWorkSheet.CopyTo(NewName)
        newSheet = InputWorkBook.Worksheet(NewName)

        Dim sql As String
        Dim Command As SQLiteCommand = objConnect.CreateCommand()

        With newSheet
            .PageSetup.PageOrientation = XLPageOrientation.Landscape
            ' The print area runs from A1 to the cell named endpoint in the template, so its size
            ' follows the template layout.
            .PageSetup.PrintAreas.Add("A1:" & .Cell("endpoint").Address.ColumnLetter.ToString & .Cell("endpoint").Address.RowNumber.ToString)
            .PageSetup.CenterHorizontally = True
            .PageSetup.CenterVertically = True


            ' Only checked date pickers and a non-blank customer are written; unset ones leave the
            ' template cells untouched.
            If DtSeiPrintDayS.Checked() Then
                .Cell("請求書発行日_自").Value = DtSeiPrintDayS.Value
            End If
            If DtSeiPrintDayE.Checked() Then
                .Cell("請求書発行日_至").Value = DtSeiPrintDayE.Value
            End If
            If DtNouPrintDayS.Checked() Then
                .Cell("納品書発行日_自").Value = DtNouPrintDayS.Value
            End If
            If DtNouPrintDayE.Checked() Then
                .Cell("納品書発行日_至").Value = DtNouPrintDayE.Value
            End If
            If CmbCustomerName.SelectedIndex > 0 Then
                .Cell("取引先").Value = CmbCustomerName.SelectedItem
            End If
            ' Stamped with the current date and time each time a page is created.
            .Cell("発行日").Value = Now()

            sMyCompanyName = ""
            sInvoiceNumber = ""
            ' Only the first MyCompanyMaster row is read; with no row, both cells get empty
            ' strings.
            sql = "SELECT MyCompanyName, InvoiceNumber FROM MyCompanyMaster"
            Command.CommandText = sql
            Reader = Command.ExecuteReader
            If Reader.Read Then
                sMyCompanyName = CStr(Reader("MyCompanyName"))
                sInvoiceNumber = CStr(Reader("InvoiceNumber"))
            End If
            .Cell("会社名").Value = sMyCompanyName
            .Cell("登録番号").Value = sInvoiceNumber
            Reader.Close()
        End With
        Return newSheet
    End Function
    '---------------------------------------------------------------------------------------
    '   機能：合計表印刷ボタンクリック時処理
    '   引数：sender  : コントロールオブジェクト
    '         e       : eventArgsクラスのインスタンス
    '   戻値: なし
    '---------------------------------------------------------------------------------------
    Private Sub BtnTotalPrint_Click(sender As Object, e As EventArgs) Handles BtnTotalPrint.Click
        Dim idpynoList As List(Of String) = New List(Of String)
        Dim Template As String = "Sum_Temp.xlsx"
        Dim Sheetname As String = "Template"
        Dim TargetFileName As String = "合計表"
        Dim saveFileDialog As New SaveFileDialog()
        ' The default file name is 合計表_ followed by today's date as eight digits.
        saveFileDialog.FileName = TargetFileName & "_" & Date.Today.Year.ToString("0000") & Date.Today.Month.ToString("00") & Date.Today.Day.ToString("00")
        saveFileDialog.Filter = "XLSXファイル(*.xlsx)|*.xlsx"
        saveFileDialog.FilterIndex = 1
        saveFileDialog.Title = "保存先のファイルを選択してください"
        ' The relative template path below needs the working folder kept.
        saveFileDialog.RestoreDirectory = True

        If saveFileDialog.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            ' Stops before any work when ExcelUsingCheck reports the chosen file in use, so SaveAs
            ' is never attempted on it.
            If ExcelUsingCheck(saveFileDialog.FileName) Then
                MsgBox(saveFileDialog.FileName & "は" & vbCrLf & "使用中のため、上書きできません。" & vbCrLf & "ファイルを閉じるなどしてから再度印刷してください。", vbOKOnly, "出力エラー")
                Exit Sub
            End If
            Dim Command As SQLiteCommand = objConnect.CreateCommand()
            Dim outRow As Integer

            outRow = 1
            Using wb As XLWorkbook = New XLWorkbook(Template)
                Dim wsSheet = wb.Worksheet(Sheetname)
                ' The first page is created before the loop; outRow counts rows on the current
                ' page from 1 to 28.
                Dim newWs = CreateWorkSheet(wb, wsSheet)

                ' Walks every row shown in the list, checked or not, so the workbook reflects
                ' exactly what the current display holds.
                For Each lstItem As ListViewItem In Me.LstDenpyoList.Items
                    Dim reader As SQLiteDataReader
                    Dim ProductCnt As Integer
                    Dim outFlg As Boolean

                    Command.CommandText = "Select count(*) From DenpyouData 
                                      INNER Join ClientMaster ON DenpyouData.CompanyNo = ClientMaster.CompanyNo 
                                      INNER Join MeisaiData ON  DenpyouData.DenpyouNo = MeisaiData.DenpyouNo 
                                      LEFT OUTER Join SeikyuData On DenpyouData.DenpyouNo = SeikyuData.DenpyouNo
                                      LEFT OUTER Join NouhinData On DenpyouData.DenpyouNo = NouhinData.DenpyouNo
                                      INNER join ProductMaster ON MeisaiData.ProductNo = ProductMaster.ProductNo
                                      Where DenpyouData.DenpyouNo = @DENPYONO"
                    Command.Parameters.Add(New SQLiteParameter("@DENPYONO", Integer.Parse(lstItem.Text)))
                    reader = Command.ExecuteReader
                    reader.Read()
                    ProductCnt = CInt(reader("Count(*)"))
                    reader.Close()

                    ' Returns one row per MeisaiData line of the record; the inner joins drop
                    ' lines whose company or product has no master row, while the outer LotMaster
                    ' join keeps lines without a lot price.
                    Command.CommandText = "SELECT CM.CompanyName,
                                                        DD.Title,
                                                        DD.SeikyuPrintDate,
                                                        DD.NouhinPrintDate,
                                                        PM.ProductName,
                                                        MD.SalesTaxRateNo,
                                                        MD.LotNo,
                                                        PM.UnitPrice,
                                                        LM.UnitPrice AS LotUnitPrice,
                                                        MD.Quantity,
                                                        MD.Price,
                                                        MD.TradingDay
                                        FROM DenpyouData AS DD 
                                        INNER JOIN ClientMaster AS CM ON DD.CompanyNo = CM.CompanyNo 
                                        INNER JOIN MeisaiData AS MD ON DD.DenpyouNo = MD.DenpyouNo 
                                        LEFT OUTER JOIN SeikyuData AS SD On DD.DenpyouNo = SD.DenpyouNo
                                        LEFT OUTER JOIN NouhinData AS ND On DD.DenpyouNo = ND.DenpyouNo
                                        INNER JOIN ProductMaster AS PM ON MD.ProductNo = PM.ProductNo
                                        LEFT OUTER JOIN LotMaster AS LM ON MD.LotNo = LM.LotNo
                                        WHERE DD.DenpyouNo = @DENPYONO"
                    Command.Parameters.Add(New SQLiteParameter("@DENPYONO", Integer.Parse(lstItem.Text)))
                    reader = Command.ExecuteReader()
                    Dim iCnt = 1
                    outFlg = False
                    Do While reader.Read
                        outFlg = True
                        ' The first line of each record is preceded by a header row: customer and
                        ' title merged up to the unit price column, a thin top border across to
                        ' the amount column, and the two print dates placed in the quantity and
                        ' amount cells.
                        If iCnt = 1 Then
                            newWs.Range(newWs.Cell("取引先" & outRow), newWs.Cell("単価" & outRow).MergedRange.LastCell).Merge()
                            newWs.Range(newWs.Cell("取引先" & outRow), newWs.Cell("金額" & outRow).MergedRange.LastCell).Style.Border.SetTopBorder(XLBorderStyleValues.Thin)
                            newWs.Cell("取引先" & outRow).Value = reader("CompanyName")
                            ' Joins company name and title with one space, so A and B give A B.
                            newWs.Cell("取引先" & outRow).Value = newWs.Cell("取引先" & outRow).Value + " " + reader("Title")
                            If Not IsDBNull(reader("SeikyuPrintDate")) Then
                                newWs.Cell("数量" & outRow).Style.NumberFormat.Format = "yyyy/mm/dd"
                                ' The stored eight-digit value is split into its first four,
                                ' middle two and last two characters and rejoined with slashes.
                                newWs.Cell("数量" & outRow).Value = Strings.Left(CStr(reader("SeikyuPrintDate")), 4) & "/" & Mid(CStr(reader("SeikyuPrintDate")), 5, 2) & "/" & Strings.Right(CStr(reader("SeikyuPrintDate")), 2)
                            End If
                            If Not IsDBNull(reader("NouhinPrintDate")) Then
                                newWs.Cell("金額" & outRow).Style.NumberFormat.Format = "yyyy/mm/dd"
                                newWs.Cell("金額" & outRow).Value = Strings.Left(CStr(reader("NouhinPrintDate")), 4) & "/" & Mid(CStr(reader("NouhinPrintDate")), 5, 2) & "/" & Strings.Right(CStr(reader("NouhinPrintDate")), 2)
                            End If
                            outRow += 1
                        End If
                        ' Checked after the header row has advanced outRow, so a header written on
                        ' row 28 has its first line start a fresh page.
                        If outRow > 28 Then
                            outRow = 1
                            newWs = CreateWorkSheet(wb, wsSheet)
                        End If
                        ' Cell names are built from a column label and the page row, for example
                        ' 商品名3 when outRow is 3, so the template must define each label for rows 1
                        ' to 28.
                        newWs.Cell("商品名" & outRow).Value = reader("ProductName")
                        ' Lines with tax rate number 1 get a ※ after the product name; AndAlso
                        ' keeps the comparison from running on DBNull.
                        If Not IsDBNull(reader("SalesTaxRateNo")) _
                            AndAlso reader("SalesTaxRateNo") = 1 Then
                            newWs.Cell("商品名" & outRow).Value += " ※"
                        End If
                        newWs.Cell("LotNo" & outRow).Value = reader("LotNo")
                        ' A lot-specific price wins when the LotMaster join found one; otherwise
                        ' the product's own price is shown.
                        If Not IsDBNull(reader("LotUnitPrice")) Then
                            newWs.Cell("単価" & outRow).Value = reader("LotUnitPrice")
                        Else
                            newWs.Cell("単価" & outRow).Value = reader("UnitPrice")
                        End If
                        newWs.Cell("数量" & outRow).Value = reader("Quantity")
                        newWs.Cell("金額" & outRow).Value = reader("Price")
                        If Not IsDBNull(reader("TradingDay")) Then
                            newWs.Cell("取引日" & outRow).Value = Strings.Left(CStr(reader("TradingDay")), 4) & "/" & Mid(CStr(reader("TradingDay")), 5, 2) & "/" & Strings.Right(CStr(reader("TradingDay")), 2)
                        End If
                        outRow += 1
                        iCnt += 1
                    Loop
                    reader.Close()
                    '税込み合計
                    If outFlg Then
                        Dim cnt As Integer = 0
                        ' Starts from SalesTaxRateMaster with an outer join, so one row comes back
                        ' for every rate even when TaxData has nothing for this record; those
                        ' amounts are then NULL.
                        Command.CommandText = "SELECT RM.SalesTaxRate,               
                                                     TD.SubTotalTax,
                                                     TD.TaxTotalTax
                                              FROM SalesTaxRateMaster AS RM
                                                LEFT OUTER JOIN TaxData AS TD
                                                ON RM.SalesTaxRateNo = TD.SalesTaxRateNo
                                                AND TD.DenpyouNo = @DENPYONO"
                        Command.Parameters.Add(New SQLiteParameter("@DENPYONO", Integer.Parse(lstItem.Text)))
                        reader = Command.ExecuteReader()
                        Do While reader.Read
                            cnt += 1
                            ' The item loop can leave outRow at 29, so this check before writing,
                            ' together with the one after, keeps each tax row within rows 1 to 28
                            ' of some page.
                            If outRow > 28 Then
                                outRow = 1
                                newWs = CreateWorkSheet(wb, wsSheet)
                            End If
                            If cnt = 1 Then
                                ' Only the first tax row gets a dash-dot top border, separating
                                ' the totals from the lines above.
                                newWs.Range(newWs.Cell("取引先" & outRow), newWs.Cell("金額" & outRow).MergedRange.LastCell).Style.Border.SetTopBorder(XLBorderStyleValues.DashDot)
                            End If
                            newWs.Cell("LotNo" & outRow).Value = "税額（" & reader("SalesTaxRate") & "％対象）"
                            newWs.Cell("単価" & outRow).Value = reader("TaxTotalTax")
                            newWs.Cell("数量" & outRow).Value = "小計（" & reader("SalesTaxRate") & "％対象）"
                            newWs.Cell("金額" & outRow).Value = reader("SubTotalTax")
                            outRow += 1
                            If outRow > 28 Then
                                outRow = 1
                                newWs = CreateWorkSheet(wb, wsSheet)
                            End If
                        Loop
                        reader.Close()
                    End If

                Next
                ' Template is deleted only after every page exists, because CreateWorkSheet copies
                ' it for each page; END is moved to the last position, and START and END are made
                ' VeryHidden so they cannot be unhidden from the normal Excel menu.
                wb.Worksheet("Template").Delete()
                wb.Worksheet("END").Position = wb.Worksheets.Count
                wb.Worksheet("START").Visibility = XLWorksheetVisibility.VeryHidden
                wb.Worksheet("END").Visibility = XLWorksheetVisibility.VeryHidden
                ' Saved inside the Using block, before the workbook is disposed.
                Call wb.SaveAs(saveFileDialog.FileName)
                'Messageボックス表示
                If MessageBox.Show("合計表を出力しました" & vbCrLf & vbCrLf & "作成した合計表を開きますか？", "出力完了", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.Yes Then
                    'ファイルオープン
                    Call ExcelFileOpen(saveFileDialog.FileName)
                End If
            End Using
        End If


    End Sub

    ''' <summary>
    ''' Enter on the list opens the detail view for the selected row. Enter elsewhere moves focus to
    ''' the next tab stop, or to the previous one with Shift, wrapping at the ends. Escape closes
    ''' the form through the back button handler.
    ''' </summary>
    Private Sub DataView_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        Dim fCall = False
        If e.KeyCode = Keys.Enter Then

            If TypeOf Me.ActiveControl Is ListView Then
                Call CallDetailView()
                fCall = True
            End If
            If fCall = False Then
                'Enter キーが押された時の処理'
                Dim fwd As Boolean = Not (e.Modifiers = Keys.Shift)
                Me.SelectNextControl(Me.ActiveControl, fwd, True, True, True)
            End If
        End If

        If e.KeyCode = Keys.Escape Then
            BtnBack_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Shows guide text for whichever listed control gets focus, looked up by its TabIndex through
    ''' GetGuideText, so changing a control's TabIndex changes the text shown for it.
    ''' </summary>
    Private Sub Control_Enter(sender As Object, e As EventArgs) Handles CmbCustomerName.Enter, ChkSeiNoPrint.Enter, ChkNouNoPrint.Enter, DtNouPrintDayS.Enter,
                                                                          DtNouPrintDayE.Enter, DtSeiPrintDayS.Enter, DtSeiPrintDayE.Enter,
                                                                          LstDenpyoList.Enter, BtnAdd.Enter, BtnDel.Enter, BtnSearch.Enter,
                                                                          BtnPrint.Enter, BtnTotalPrint.Enter, BtnBack.Enter
        Dim ctrl As Control
        Dim sRet As String

        ctrl = CType(sender, Control)
        sRet = GetGuideText(Me, ctrl.TabIndex, 0)
        Me.SGuideLabel.Text = sRet
    End Sub

End Class
