' Lets a user pick, create and save report layouts. Each layout is a ReportConfig row plus
' ReportOutPattern rows in SQLite, and each pattern row maps an Excel defined name to either a
' fixed output or a DB value. Selecting an entry in CmbRepNo loads its header fields and calls
' GridUpdate. GridUpdate fills DataGridView and a side grid, DataGridViewDB, which holds one (cell
' name, output) row for every DB-valued row. Editing the attribute combo keeps that side grid in
' step, and saving replaces all pattern rows for the number from both grids. Every CmbRepNo item
' must be "number：name" with a full-width colon, because the number is parsed from the text before
' "：".
Option Compare Text
Option Explicit On
Imports System.Data.SQLite
Imports Excel = Microsoft.Office.Interop.Excel

Public Class RepCustomize

    Public column As DataGridViewComboBoxColumn = New DataGridViewComboBoxColumn()
    ''' <summary>
    ''' Holds the attribute combo's editing control from EditingControlShowing until CellEndEdit, so
    ''' the handler added there can be removed again.
    ''' </summary>
    Dim dataGridViewComboBox As DataGridViewComboBoxEditingControl = Nothing

    Private Sub RepCustomize_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' FixedSingle stops the user resizing the form.
        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle

        'ヘルプテキスト用設定(下部のステータスバー)
        Call GuideCtrl.SetButtonToolTip(Me)

        CmbRepType.SelectedIndex = 0

        '変数宣言
        Dim attribute As DataTable = New DataTable()
        Dim dRow As DataRow
        Dim detail As DataTable = New DataTable()
        Dim DRow2 As DataRow

        '属性・明細カラム名設定
        attribute.Columns.Add("コード", GetType(Integer))
        attribute.Columns.Add("属性", GetType(String))
        detail.Columns.Add("コード", GetType(Integer))
        detail.Columns.Add("明細", GetType(String))

        'データ追加処理
        dRow = attribute.NewRow()
        ' The codes are 0 for fixed value and 1 for DB value. This row order also gives the combo
        ' index order that dataGridViewComboBox_SelectedIndexChanged relies on.
        dRow("コード") = 0
        dRow("属性") = "固定値"
        attribute.Rows.Add(dRow)
        dRow = attribute.NewRow()
        dRow("コード") = 1
        dRow("属性") = "DB値"
        attribute.Rows.Add(dRow)
        ' The detail codes are 0 for none and 1 for present, stored into the Detail column as
        ' integers.
        DRow2 = detail.NewRow()
        DRow2("コード") = 0
        DRow2("明細") = "なし"
        detail.Rows.Add(DRow2)
        DRow2 = detail.NewRow()
        DRow2("コード") = 1
        DRow2("明細") = "あり"
        detail.Rows.Add(DRow2)

        '新規カラムを作成
        Dim comboBoxColumn = New DataGridViewComboBoxColumn()
        ' DataPropertyName "Attribute" is how DataGridView_EditingControlShowing recognises this
        ' column.
        comboBoxColumn.DataPropertyName = "Attribute"
        comboBoxColumn.DataSource = attribute
        comboBoxColumn.ValueMember = "コード"
        comboBoxColumn.DisplayMember = "属性"
        'カラムを追加
        DataGridView.Columns.Insert(1, comboBoxColumn)
        comboBoxColumn.Name = "属性"

        Dim comboBoxColumn2 = New DataGridViewComboBoxColumn()
        comboBoxColumn2.DataPropertyName = "Detail"
        comboBoxColumn2.DataSource = detail
        comboBoxColumn2.ValueMember = "コード"
        comboBoxColumn2.DisplayMember = "明細"
        'カラムを追加
        DataGridView.Columns.Insert(3, comboBoxColumn2)
        comboBoxColumn2.Name = "明細"

        CmbRepNoListUpdate()
        ' Selecting index 0 fires CmbRepNo_SelectedIndexChanged and loads the first layout. With
        ' an empty table, index 0 is the "9999" new entry.
        CmbRepNo.SelectedIndex = 0

    End Sub

    Private Sub BtnBack_Click(sender As Object, e As EventArgs) Handles BtnBack.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Rebuilds the list as "ReportNo：ReportName" items and appends the "9999" new-layout entry
    ''' last, which BtnClear_Click selects by index.
    ''' </summary>
    Private Sub CmbRepNoListUpdate()

        '帳票番号リスト更新
        CmbRepNo.Items.Clear()
        Dim dsConfig As DataSet = New DataSet()
        Dim commandConfig As SQLiteDataAdapter =
        New SQLiteDataAdapter("SELECT DISTINCT ReportNo,ReportName FROM ReportConfig ORDER BY ReportNo", dbCommon.objConnect)
        commandConfig.Fill(dsConfig, "ReportConfig")

        For Each row As DataRow In dsConfig.Tables("ReportConfig").Rows
            CmbRepNo.Items.Add(row(0) & "：" & row(1))
        Next row

        CmbRepNo.Items.Add("9999：(新規作成)")

    End Sub

    Private Sub CmbRepNo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbRepNo.SelectedIndexChanged


        ' The number is the text before "：". An item without that colon makes IndexOf return -1
        ' and Substring throw.
        If CmbRepNo.Text.Substring(0, CmbRepNo.Text.IndexOf("：")) <> "9999" Then

            Dim command As SQLiteCommand = dbCommon.objConnect.CreateCommand()
            command.CommandText =
            "SELECT ReportName,ReportType,TempFileName  
                                  FROM ReportConfig 
                                  WHERE ReportNo = @CmbRepNo"
            command.Parameters.Add(New SQLiteParameter("@CmbRepNo", CmbRepNo.Text.Substring(0, CmbRepNo.Text.IndexOf("："))))
            Dim r As SQLiteDataReader = command.ExecuteReader()
            ' The number came from ReportConfig itself, so one matching row is expected. Only the
            ' first row is read.
            r.Read()

            TxtRepName.Text = r.GetString(0)
            ' The stored type is used directly as the combo index, while BtnUpdate_Click saves the
            ' number before "："; the two agree only while each CmbRepType item's prefix equals its
            ' position.
            CmbRepType.SelectedIndex = r.GetInt32(1)
            TxtRepFileName.Text = r.GetString(2)
            r.Close()

        End If

        ' Also runs for "9999", so the grids show whatever patterns are stored under that number,
        ' which is usually none.
        Call GridUpdate()

        ' The two standard layouts are shown read-only by disabling every editing control. Under
        ' Option Compare Text this comparison ignores case.
        If CmbRepNo.Text = "1：標準請求書" Or CmbRepNo.Text = "2：標準納品書" Then
            CmbRepType.Enabled = False
            TxtRepName.Enabled = False
            TxtRepFileName.Enabled = False
            BtnRepFileName.Enabled = False
            DataGridView.Enabled = False
            BtnGetCellName.Enabled = False
            BtnUpdate.Enabled = False
            BtnCancel.Enabled = False
        Else
            CmbRepType.Enabled = True
            TxtRepName.Enabled = True
            TxtRepFileName.Enabled = True
            BtnRepFileName.Enabled = True
            DataGridView.Enabled = True
            BtnGetCellName.Enabled = True
            BtnUpdate.Enabled = True
            BtnCancel.Enabled = True
        End If

    End Sub

    Private Sub BtnRepFileName_Click(sender As Object, e As EventArgs) Handles BtnRepFileName.Click
        Dim openFileDlg = New OpenFileDialog

        '初期選択の設定
        openFileDlg.InitialDirectory = TxtRepFileName.Text

        openFileDlg.Filter = "XLSファイル|*.xls|XLSXファイル|*.xlsx"
        openFileDlg.Title = "テンプレートファイルを選択してください。"

        If openFileDlg.ShowDialog() = DialogResult.OK Then TxtRepFileName.Text = openFileDlg.FileName

    End Sub

    ''' <summary>
    ''' Replaces the grid with the workbook's defined names. The dialog defaults to No.
    ''' </summary>
    Private Sub BtnGetCellName_Click(sender As Object, e As EventArgs) Handles BtnGetCellName.Click
        Dim result As DialogResult =
        MessageBox.Show("カスタマイズ設定を削除し、XLSファイルから名前定義を取得します。" & vbCrLf &
                        "よろしいですか？", "確認",
                        MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation,
                        MessageBoxDefaultButton.Button2)
        '何が選択されたか調べる
        If result = DialogResult.Yes Then

            Dim xlsFileName As String

            xlsFileName = TxtRepFileName.Text

            'エクセルオブジェクト生成
            Dim eApp = New Excel.Application
            Dim eBooks = eApp.Workbooks
            Dim eBook As Excel.Workbook

            Try
                ' On failure Excel is quit and the grid is left untouched; it is cleared only
                ' after a successful open.
                eBook = eBooks.Open(xlsFileName)
            Catch ex As Exception
                MsgBox("Excelファイルのオープンに失敗しました。")
                eApp.Quit()
                Exit Sub
            End Try


            '表示設定
            eApp.Visible = False

            'グリッドクリア
            DataGridView.Rows.Clear()

            ' Names is 1-based and skipped names leave no gap. For example, with names A,
            ' Print_Area and B, A goes to row 0, Print_Area makes SkipCnt 1, and B goes to row
            ' 3-1-1 = 1. Only the cell-name column is filled.
            Dim SkipCnt As Integer = 0
            'セル名リスト作成
            For RowCnt As Integer = 1 To eBook.Names.Count
                If Not (IsIgnoreName(eBook.Names.Item(RowCnt).Name)) Then
                    DataGridView.Rows.Add()
                    DataGridView.Rows(RowCnt - 1 - SkipCnt).Cells(0).Value = eBook.Names.Item(RowCnt).Name
                Else
                    SkipCnt += 1
                End If
            Next

            'エクセルオブジェクト開放
            eBooks.Close()
            eApp.Quit()

        End If

    End Sub


    ''' <summary>
    ''' Saves the header with an update or insert, then deletes and rewrites all pattern rows, so
    ''' ItemNo is renumbered from 1 on every save.
    ''' </summary>
    Private Sub BtnUpdate_Click(sender As Object, e As EventArgs) Handles BtnUpdate.Click
        Dim command As SQLiteCommand = dbCommon.objConnect.CreateCommand()
        Dim r As SQLiteDataReader
        Dim UpdFlg As Boolean

        command.CommandText =
        "SELECT ReportName, ReportType, TempFileName  
                                  From ReportConfig 
                                  WHERE ReportNo = @CmbRepNo"

        command.Parameters.Add(New SQLiteParameter("@CmbRepNo", CmbRepNo.Text.Substring(0, CmbRepNo.Text.IndexOf("："))))
        r = command.ExecuteReader()
        ' UpdFlg is True only if a ReportConfig row already exists for the selected number; "9999"
        ' normally has none and so inserts.
        UpdFlg = r.Read()
        r.Close()

        command = dbCommon.objConnect.CreateCommand()
        ' A new layout takes the next free number, for its patterns below too.
        Dim sRepNo As String = CmbRepNo.Text.Substring(0, CmbRepNo.Text.IndexOf("："))
        If sRepNo = "9999" Then
            sRepNo = CStr(dbCommon.GetBlankNo(REPORT_CONFIG))
        End If
        command.Parameters.Add(New SQLiteParameter("@REPNO", sRepNo))
        command.Parameters.Add(New SQLiteParameter("@REPNAME", TxtRepName.Text))
        ' The type is saved as the number before "：" in the selected CmbRepType item.
        command.Parameters.Add(New SQLiteParameter("@REPTYPE", CmbRepType.Text.Substring(0, CmbRepType.Text.IndexOf("："))))
        command.Parameters.Add(New SQLiteParameter("@REPFNAME", TxtRepFileName.Text))

        If UpdFlg Then
            command.CommandText =
            " UPDATE ReportConfig 
                                               SET ReportName      = @REPNAME,
                                               ReportType         = @REPTYPE,
                                               TempFileName     = @REPFNAME
                                               WHERE ReportNo = @REPNO"
            command.ExecuteNonQuery()
        Else
            ' The positional VALUES list relies on ReportConfig's column order being number, name,
            ' type and file name.
            command.CommandText =
            "INSERT INTO ReportConfig values(@REPNO,@REPNAME,@REPTYPE,@REPFNAME)"
            command.ExecuteNonQuery()
        End If

        'ItemNoの初期化
        Dim ItemNo As Integer = 1

        '----- 既存データの削除 -----
        command = dbCommon.objConnect.CreateCommand()
        ' Integer.Parse throws if the number part is not numeric.
        command.Parameters.Add(New SQLiteParameter("@REPNO", Integer.Parse(sRepNo)))
        command.CommandText =
        "delete from ReportOutPattern where ReportNo = @REPNO"
        command.ExecuteNonQuery()

        'データグリッドビュー更新
        For Each objrow As Object In DataGridView.Rows

            If objrow.IsNewRow() = False Then

                command = dbCommon.objConnect.CreateCommand()

                command.Parameters.Add(New SQLiteParameter("@REPNO", sRepNo))
                command.Parameters.Add(New SQLiteParameter("@ITEMNO", ItemNo)) 'foreachでインクリメント
                command.Parameters.Add(New SQLiteParameter("@CELLNAME", objrow.Cells(0).Value))
                command.Parameters.Add(New SQLiteParameter("@ATTR", objrow.Cells(1).Value))
                ' Under late binding an empty attribute cell compares equal to 0 and takes the
                ' fixed branch, saving cell 2 as the output.
                If objrow.Cells(1).Value = 0 Then
                    command.Parameters.Add(New SQLiteParameter("@OUTPUT", objrow.Cells(2).Value))
                Else
                    ' A DB row's output comes from its mirror row in DataGridViewDB, found by cell
                    ' name. If there is no mirror row, SearchText returns -1 and Rows.Item throws.
                    command.Parameters.Add(New SQLiteParameter("@OUTPUT", DataGridViewDB.Rows.Item(SearchText(objrow.Cells(0).Value, 0)).Cells(1).Value))
                End If
                command.Parameters.Add(New SQLiteParameter("@DETAIL", objrow.Cells(3).Value))
                command.Parameters.Add(New SQLiteParameter("@DETAILCNT", objrow.Cells(4).Value))

                command.CommandText =
                "INSERT INTO ReportOutPattern values(@REPNO,@ITEMNO,@CELLNAME,@ATTR,@OUTPUT,@DETAIL,@DETAILCNT)"
                command.ExecuteNonQuery()
            End If

            'ItemNoの値を増加
            ItemNo += 1
        Next

        'Callの間にあるものはデータ集計ではなく、画面表示用の処理
        Call CmbRepNoListUpdate()
        ' Selecting the saved layout shows it again: SelectedIndexChanged runs GridUpdate.
        CmbRepNo.SelectedItem = sRepNo & "：" & TxtRepName.Text

        MsgBox("帳票設定を保存しました。")

    End Sub
    ''' <summary>
    ''' Both grids are cleared first, so nothing from the previous layout survives. Only pattern
    ''' rows with both Attribute and OutPut set are shown.
    ''' </summary>
    Private Sub GridUpdate()
        '----- DataGridView更新 -----
        'DataSet作成
        Dim dsOutPut As DataSet = New DataSet()
        'DataAdapter作成
        Dim outputCommand As SQLiteDataAdapter =
        New SQLiteDataAdapter("SELECT CellName,Attribute,OutPut,Detail,DetailCnt FROM ReportOutPattern WHERE ReportNo=@REPNO",
                              dbCommon.objConnect)
        outputCommand.SelectCommand.Parameters.Add(New SQLiteParameter("@REPNO", CmbRepNo.Text.Substring(0, CmbRepNo.Text.IndexOf("："))))
        'グリッドの全行削除
        DataGridView.Rows.Clear()
        DataGridViewDB.Rows.Clear()

        'データセットデータ読込
        outputCommand.Fill(dsOutPut, "ReportOutPattern")
        For Each row As DataRow In dsOutPut.Tables("ReportOutPattern").Rows
            If row(1) IsNot DBNull.Value And row(2) IsNot DBNull.Value Then
                ' Attribute and detail are parsed to Integer to match the combo columns' Integer
                ' ValueMember, while a null detail stays DBNull.
                DataGridView.Rows.Add(row(0),
                                      Integer.Parse(row(1)),
                                      row(2),
                                      If(IsDBNull(row(3)), row(3), Integer.Parse(row(3))),
                                      row(4))

                ' DB-valued rows also get a (cell name, output) row in DataGridViewDB, which is
                ' where BtnUpdate_Click reads their output back.
                If Integer.Parse(row(1)) = 1 Then
                    DataGridViewDB.Rows.Add(row(0), row(2))
                End If
            End If
        Next row
    End Sub
    ''' <summary>
    ''' String.Contains is an ordinal, case-sensitive test, so any name containing "Print_Area",
    ''' such as a sheet-local "Sheet1!Print_Area", is left out of the list.
    ''' </summary>
    Private Function IsIgnoreName(Name As String) As Boolean
        If Name.Contains("__xlnm.Print_Area") Or Name.Contains("Print_Area") Then
            IsIgnoreName = True
        Else
            IsIgnoreName = False
        End If
    End Function

    Private Sub BtnClear_Click(sender As Object, e As EventArgs) Handles BtnClear.Click

        '新規作成を選択(帳票番号は保存時にシステムの次の番号でセット)
        CmbRepNo.SelectedIndex = CmbRepNo.Items.Count - 1

        '各テキストボックスを初期化
        TxtRepName.Text = ""
        TxtRepFileName.Text = ""

        'データグリッドビュー
        DataGridView.Rows.Clear()
        DataGridViewDB.Rows.Clear()

    End Sub

    Private Sub BtnCancel_Click(sender As Object, e As EventArgs) Handles BtnCancel.Click
        Dim result As Integer = MsgBox("編集をキャンセルします。よろしいですか？", MsgBoxStyle.YesNo Or MsgBoxStyle.Question)
        If result = MsgBoxResult.Yes Then
            ' Reloads only the grids from the database for the current number; the name, type and
            ' file name fields keep their edits.
            Call GridUpdate()
        End If
    End Sub

    Private Sub Control_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles BtnUpdate.Enter, BtnRepFileName.Enter, BtnGetCellName.Enter, DataGridView.Enter, BtnCancel.Enter, BtnBack.Enter, BtnClear.Enter, CmbRepNo.Enter, CmbRepType.Enter, TxtRepFileName.Enter, TxtRepName.Enter
        '各コントロールフォーカスイベント
        '************************************************************************************
        ' 機能    : コントロールのキーフォーカスイベント（フォーカスを設定されたコントロールのガイドラインを画面下へ表示する）
        '
        ' 返り値  : 無し
        '
        ' 機能説明: フォーカスを設定されたコントロールのガイドラインを画面下へ表示する
        '*************************************************************************************
        '変数宣言
        Dim cntrl As Control
        Dim sGuideWord As String

        'フォーカスイベントを受けたコントロールの取得
        cntrl = CType(sender, Control)

        '表示文字列の取得
        sGuideWord = GuideCtrl.GetGuideText(Me, cntrl.TabIndex, 0)

        'ラベルに文字列を設定（画面下にガイドを表示）
        SGuideLabel.Text = sGuideWord

    End Sub

    ''' <summary>
    ''' Enter moves focus like Tab, and Shift+Enter moves it backwards. Other modifiers such as
    ''' Ctrl+Enter also move forward. A focused ListView keeps Enter for itself.
    ''' </summary>
    Private Sub RepCustomize_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            Dim ActFlg As Boolean = False

            'アクティブコントロールがリストビューならば、Enterキー押下時の各カーソル移動処理を行わない
            If TypeOf Me.ActiveControl Is ListView Then
                ActFlg = True
            End If

            If ActFlg = False Then
                If e.Modifiers <> Keys.Shift Then
                    'TabキーのようにEnterキーで右下へカーソルを移動
                    Me.SelectNextControl(Me.ActiveControl, True,
                                  True, True, True)
                Else
                    'シフトキー同時押しは、逆順（左上）へカーソルを移動
                    Me.SelectNextControl(Me.ActiveControl, False,
                    True, True, True)
                End If
            End If
        End If

        If e.KeyCode = Keys.Escape Then
            'formの状態を閉じる
            BtnBack_Click(sender, e)

        End If

    End Sub
    ''' <summary>
    ''' Applies the same mirror rule as the combo handler, but reads the committed attribute value
    ''' instead of the editor's index. Value 0 removes the DataGridViewDB row and value 1 adds one
    ''' with the placeholder output "製品名".
    ''' </summary>
    Private Sub AddDataGridViewDB()

        Dim row, column

        ' With no selected cell, SelectedCells(0) throws and the method returns without changes.
        Try
            row = DataGridView.SelectedCells(0).RowIndex
            column = DataGridView.SelectedCells(0).ColumnIndex
        Catch ex As Exception
            Console.WriteLine(ex.Message())
            Exit Sub
        End Try

        If column = 1 Then
            If DataGridView.Rows(row).Cells.Item(column).Value = 0 Then
                If SearchText(DataGridView.Rows(DataGridView.SelectedCells(0).RowIndex).Cells(0).Value, 0) <> -1 Then
                    DataGridViewDB.Rows.RemoveAt(SearchText(DataGridView.Rows(DataGridView.SelectedCells(0).RowIndex).Cells(0).Value, 0))
                End If
            End If
            If DataGridView.Rows(row).Cells.Item(column).Value = 1 Then
                If SearchText(DataGridView.Rows(DataGridView.SelectedCells(0).RowIndex).Cells(0).Value, 0) = -1 Then
                    DataGridViewDB.Rows.Add(DataGridView.Rows(row).Cells(0).Value, "製品名")
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Linear search for the first DataGridViewDB row whose column intCol text equals strSearch. It
    ''' returns that row's index or -1. The loop stops before the last row, the new-row slot; for
    ''' example, rows A, B plus the slot give Count 3 and rows 0 to 1 are checked.
    ''' </summary>
    Function SearchText(ByVal strSearch As String, ByVal intCol As Integer) As Integer
        Dim i As Integer

        SearchText = -1                                                 'データなし設定

        For i = 0 To DataGridViewDB.Rows.Count - 2      '行数取得

            ' ?. lets an empty cell compare as Nothing instead of throwing.
            If DataGridViewDB.Rows(i).Cells(intCol).Value?.ToString = strSearch Then
                SearchText = i                                          '見つかった行を返す
                Exit Function
            End If
        Next i
    End Function

    ''' <summary>
    ''' The grid reuses one editing control across cells, so the handler is added each time editing
    ''' starts here and removed in CellEndEdit. This keeps repeated edits from stacking up duplicate
    ''' subscriptions.
    ''' </summary>
    Private Sub DataGridView_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles DataGridView.EditingControlShowing
        If TypeOf e.Control Is DataGridViewComboBoxEditingControl Then
            If CType(sender, DataGridView).CurrentCell.OwningColumn.DataPropertyName = "Attribute" Then

                ' ComboBoxが編集のために表示されるたびに、そのComboBoxを取得
                dataGridViewComboBox = CType(e.Control, DataGridViewComboBoxEditingControl)

                ' コンボボックスのセレクトイベントをセット
                AddHandler dataGridViewComboBox.SelectedIndexChanged, New System.EventHandler(AddressOf Me.dataGridViewComboBox_SelectedIndexChanged)
            End If
        End If
    End Sub

    Private Sub DataGridView_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView.CellEndEdit

        If dataGridViewComboBox IsNot Nothing Then
            ' A new delegate for the same method and target compares equal to the one added, so
            ' this removes it.
            RemoveHandler dataGridViewComboBox.SelectedIndexChanged, New System.EventHandler(AddressOf Me.dataGridViewComboBox_SelectedIndexChanged)
            dataGridViewComboBox = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Reacts to the combo selection before the cell value is committed, using the editor's
    ''' SelectedIndex.
    ''' </summary>
    Private Sub dataGridViewComboBox_SelectedIndexChanged(sender As Object, e As EventArgs)

        Dim comboBox As DataGridViewComboBoxEditingControl = CType(sender, DataGridViewComboBoxEditingControl)
        Dim row, column

        Try
            row = DataGridView.SelectedCells(0).RowIndex
            column = DataGridView.SelectedCells(0).ColumnIndex
        Catch ex As Exception
            Console.WriteLine(ex.Message())
            Exit Sub
        End Try

        If column = 1 Then
            ' Index 0 is 固定値 and index 1 is DB値, following the row order of the attribute table
            ' built in Load. Fixed rows drop their mirror row in DataGridViewDB, and DB rows gain
            ' one.
            If comboBox.SelectedIndex = 0 Then
                If SearchText(DataGridView.Rows(DataGridView.SelectedCells(0).RowIndex).Cells(0).Value, 0) <> -1 Then
                    DataGridViewDB.Rows.RemoveAt(SearchText(DataGridView.Rows(DataGridView.SelectedCells(0).RowIndex).Cells(0).Value, 0))
                End If
            End If
            If comboBox.SelectedIndex = 1 Then
                If SearchText(DataGridView.Rows(DataGridView.SelectedCells(0).RowIndex).Cells(0).Value, 0) = -1 Then
                    ' The placeholder output "製品名" goes into DataGridViewDB column 1, which
                    ' BtnUpdate_Click saves as this row's OutPut.
                    DataGridViewDB.Rows.Add(DataGridView.Rows(row).Cells(0).Value, "製品名")
                End If
            End If
        End If

    End Sub

End Class
