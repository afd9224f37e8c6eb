' Maintains the SQLite ProductMaster table through a fixed-size form. A list view shows every
' product, selecting a row copies it into the edit boxes, and buttons insert, update or delete
' that product. Tax rates are read once at load into the public DataSet ds. That table feeds the
' combo box and converts between the rate number stored per product and the rate shown to the
' user. Load must fill ds before the list is drawn, because PrintListView and the selection
' handler look rates up there. Option Compare Text makes string comparisons here, such as the
' new-record marker check, ignore case.
Option Compare Text
Option Explicit On
Imports System.Data.SQLite

''' <summary>
''' The public ds holds only the SalesTaxRateMaster table, filled once on load and read by
''' GetSalesTaxRate and GetSalesTaxRateNo.
''' </summary>
Public Class ProductMaster
    'DataSet格納用変数
    Dim dataset As DataSet
    'DataSet Public定義
    Public ds As DataSet = New DataSet("taxTable")

    ''' <summary>
    ''' Order matters: the rate table must exist before the combo box binds to it and before
    ''' PrintListView converts rate numbers.
    ''' </summary>
    Private Sub ProductMaster_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        '消費税テーブルを取得しDatasetに格納
        GetSalesTaxRateMaster()

        'データバインドを行う(消費税テーブル)
        CmbTaxRate.DataSource = ds.Tables("SalesTaxRateMaster")

        'ValueMember プロパティにが選択されたときに格納されるオブジェクトが含まれているプロパティ(Tablesの"SalesTaxRateNo"列)
        'DisplayMember プロパティに表示したいオブジェクトが含まれるプロパティ(Tablesの"SalesTaxRate"列)
        CmbTaxRate.ValueMember = "SalesTaxRateNo"
        CmbTaxRate.DisplayMember = "SalesTaxRate"

        'サイズ固定ウィンドウにする
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle

        'ツールチップを作成
        GuideCtrl.SetButtonToolTip(Me)

        '商品マスター内容を表示する
        PrintListView()
    End Sub

    Private Sub BtnBack_Click(sender As Object, e As EventArgs) Handles BtnBack.Click
        'フォームを閉じる
        Close()
    End Sub

    ''' <summary>
    ''' Writes the edit boxes to ProductMaster. The marker text decides whether this is an insert or
    ''' an update, and a blank price or unselected rate is stored as NULL.
    ''' </summary>
    Private Sub BtnUpdate_Click(sender As Object, e As EventArgs) Handles BtnUpdate.Click
        'コマンドオブジェクト宣言
        Dim objCommand As SQLiteCommand
        objCommand = objConnect.CreateCommand

        '新しい Paramaters オブジェクトを作成
        objCommand.Parameters.Add(New SQLiteParameter("@PRODUCTNO", TxtProdNo.Text))
        objCommand.Parameters.Add(New SQLiteParameter("@PRODUCTNAME", TxtProdName.Text))
        objCommand.Parameters.Add(New SQLiteParameter("@SALESTAXRATENO", CmbTaxRate.SelectedValue))

        '読み込み用変数定義
        Dim objReader As SQLiteDataReader

        ' "(新規作成)" is only set by BtnClear. Any other text is taken as an existing ProductNo, and
        ' an UPDATE whose WHERE matches no row changes nothing.
        If TxtProdNo.Text <> "(新規作成)" Then
            'Productマスタの更新
            objCommand.CommandText = "UPDATE ProductMaster 
                                      SET UnitPrice = @PRICE,ProductName =@PRODUCTNAME, SalesTaxRateNo =@SALESTAXRATENO
                                      WHERE ProductNo =@PRODUCTNO"
        Else
            '新規追加の際のSQL文、
            '欠番No取得
            Dim iNewNo As Integer
            ' A new record takes its number from GetBlankNo, not from the text box.
            iNewNo = GetBlankNo(PRODUCT_MASTER)
            'パラメータにNoを追加
            objCommand.Parameters.Add(New SQLiteParameter("@PRODUCTNO", iNewNo))
            'Productマスタに追加
            objCommand.CommandText = "INSERT INTO ProductMaster values(@PRODUCTNO,@PRODUCTNAME,@PRICE, @SALESTAXRATENO)"

        End If

        '金額データを整数に変換
        If TxtPrice.Text = "" Then
            '金額データが未入力Nullの場合
            objCommand.Parameters.Add(New SQLiteParameter("@PRICE", DBNull.Value))
        Else
            '整数に変換してパラメーターセット(もし「,」が残っていても除去してから変換)
            objCommand.Parameters.Add(New SQLiteParameter("@PRICE", Integer.Parse(TxtPrice.Text.Replace(",", ""))))
        End If

        ' SelectedIndex is -1 after every clear, so no rate chosen means NULL in SalesTaxRateNo.
        If CmbTaxRate.SelectedIndex = -1 Then
            'とりあえず選択されていない場合Nullを登録
            objCommand.Parameters.Add(New SQLiteParameter("@SALESTAXRATENO", DBNull.Value))
        Else
            objCommand.Parameters.Add(New SQLiteParameter("@SALESTAXRATENO", CmbTaxRate.SelectedValue))
        End If

        'SQL文を実行する
        objReader = objCommand.ExecuteReader()
        ' Neither statement returns rows, so the reader is only used to run the command and is
        ' closed at once.
        objReader.Close()

        '登録後商品リスト一覧を表示する
        PrintListView()

        'コントロールをクリア
        TxtProdName.Clear()
        ' Clearing TxtProdNo raises TextChanged, which disables BtnUpdate until a row is selected
        ' or Clear is pressed.
        TxtProdNo.Clear()
        TxtPrice.Clear()
        CmbTaxRate.SelectedIndex = -1
    End Sub

    ''' <summary>
    ''' Deletes only when a row matches both the number and the name in the boxes. A number whose
    ''' name was edited is reported as unregistered.
    ''' </summary>
    Private Sub BtnDelete_Click(sender As Object, e As EventArgs) Handles BtnDelete.Click
        'MSGの内容はよろしいですか？
        If MsgBox("商品情報を削除してよろしいですか？", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then
            'コマンドオブジェクト宣言
            Dim objCommand As SQLiteCommand
            objCommand = objConnect.CreateCommand

            'Read宣言と存在確認フラグ
            Dim objReader As SQLiteDataReader
            Dim ExistsData As Boolean

            '存在確認探索のSQL分をコマンドテキストへ去入力
            objCommand.CommandText = "SELECT * 
                                  FROM ProductMaster
                                  WHERE  ProductNo =@PRODUCTNO
                                  AND ProductName = @PRODUCTNAME"
            '新しい Paramaters オブジェクトを作成
            objCommand.Parameters.Add(New SQLiteParameter("@PRODUCTNO", TxtProdNo.Text))
            objCommand.Parameters.Add(New SQLiteParameter("@PRODUCTNAME", TxtProdName.Text))


            'Readさせる
            objReader = objCommand.ExecuteReader()

            'Readしたデータがあればフラグ更新(非表示)
            ExistsData = objReader.Read()

            objReader.Close()

            ' The DELETE reuses the same command and its two parameters from the existence check.
            If ExistsData Then
                'データがある場合削除を実行
                '削除コマンド
                objCommand.CommandText = "DELETE FROM ProductMaster
                                      WHERE ProductName = @PRODUCTNAME
                                      AND ProductNo =@PRODUCTNO"

                'SQL文を実行する
                objReader = objCommand.ExecuteReader()
            Else
                'データが存在しない際の表示
                MsgBox("未登録データのため削除できません。")
            End If

            'SQL Closeの確認
            objReader.Close()

            '削除後商品リスト一覧を表示する
            PrintListView()

            'コントロールをクリア
            TxtProdName.Clear()
            TxtProdNo.Clear()
            TxtPrice.Clear()
            CmbTaxRate.SelectedIndex = -1
        End If

    End Sub


    ''' <summary>
    ''' Rebuilds the list from the whole table ordered by ProductNo. This local ds shadows the
    ''' field, but GetSalesTaxRate still reads the field's rate table.
    ''' </summary>
    Private Sub PrintListView()
        '商品リストの内容を全てクリア
        LstProdList.Items.Clear()

        'DataSet格納用変数
        Dim ds As New Data.DataSet

        '全てのデータを取得しDatasetに格納
        Dim da As New SQLiteDataAdapter("SELECT * FROM ProductMaster ORDER BY ProductNo", objConnect)
        da.Fill(ds, "ProductMaster")

        ' row_cnt is the index of the item created for the current row, so the sub-items below
        ' attach to it.
        Dim row_cnt As Integer = 0
        Dim zeiNo As Integer

        'クリアされたリストへ検索で取得したDatasetデータを列名でループ抽出してListViewに格納
        For Each dRow As DataRow In ds.Tables("ProductMaster").Rows
            ' Columns are visited in table order: ProductNo, ProductName, UnitPrice,
            ' SalesTaxRateNo. ProductNo creates the item first and the rest become sub-items 1 to
            ' 3, which the selection handler reads by index.
            For Each dcol As DataColumn In ds.Tables("ProductMaster").Columns
                Select Case dcol.Caption
                    Case "ProductNo"
                        LstProdList.Items.Add(dRow(dcol))
                    Case "ProductName"
                        If dRow(dcol) IsNot DBNull.Value Then
                            LstProdList.Items(row_cnt).SubItems.Add(dRow(dcol))
                        Else
                            LstProdList.Items(row_cnt).SubItems.Add("")
                        End If
                    Case "UnitPrice"
                        If dRow(dcol) IsNot DBNull.Value Then
                            '金額データの場合3桁区切り「,」付き文字へ変換
                            LstProdList.Items(row_cnt).SubItems.Add(Format(dRow(dcol), "#,0"))
                        Else
                            'Nullの場合空白
                            LstProdList.Items(row_cnt).SubItems.Add("")
                        End If
                    Case "SalesTaxRateNo"
                        If dRow(dcol) IsNot DBNull.Value Then

                            'CmbにNo値ではわかりづらいので税率(5, 8, 10等)に変換しセット
                            zeiNo = dRow(dcol)
                            ' The stored rate number is replaced by the rate itself. For example,
                            ' if the rate table had the row (2, 8), number 2 would show as 8.
                            LstProdList.Items(row_cnt).SubItems.Add(GetSalesTaxRate(zeiNo))
                        Else
                            LstProdList.Items(row_cnt).SubItems.Add("")
                        End If
                    Case Else
                        LstProdList.Items(row_cnt).SubItems.Add("")
                End Select
            Next
            row_cnt += 1
        Next


    End Sub

    ''' <summary>
    ''' Copies the selected row back into the edit boxes. The price keeps its commas, which
    ''' BtnUpdate strips before parsing.
    ''' </summary>
    Private Sub LstProdList_SelectedIndexChanged(sender As Object, e As EventArgs) Handles LstProdList.SelectedIndexChanged
        If LstProdList.SelectedItems.Count > 0 Then
            TxtProdNo.Text = LstProdList.SelectedItems(0).Text
            TxtProdName.Text = LstProdList.SelectedItems(0).SubItems(1).Text
            TxtPrice.Text = LstProdList.SelectedItems(0).SubItems(2).Text
            ' The list shows the rate, so GetSalesTaxRateNo maps it back to the number the combo
            ' box uses as its value.
            If LstProdList.SelectedItems(0).SubItems(3).Text <> "" Then
                Dim txtData As Integer
                txtData = Integer.Parse(LstProdList.SelectedItems(0).SubItems(3).Text)
                CmbTaxRate.SelectedValue = GetSalesTaxRateNo(txtData)
            Else
                CmbTaxRate.SelectedValue = -1
            End If
        End If
    End Sub

    Private Sub TxtProdNo_TextChanged(sender As Object, e As EventArgs) Handles TxtProdNo.TextChanged
        JudgeBtnUpdateEnabled()
    End Sub

    Private Sub TxtProdName_TextChanged(sender As Object, e As EventArgs) Handles TxtProdName.TextChanged
        JudgeBtnUpdateEnabled()
    End Sub

    Private Sub JudgeBtnUpdateEnabled()
        ' Update stays disabled until both number and name are non-empty. After Clear the marker
        ' fills the number, so typing a name is enough to allow an insert.
        If TxtProdNo.Text = "" Or TxtProdName.Text = "" Then
            BtnUpdate.Enabled = False
        Else
            BtnUpdate.Enabled = True
        End If
    End Sub

    Private Sub BtnClear_Click(sender As Object, e As EventArgs) Handles BtnClear.Click
        ' Putting the marker into TxtProdNo switches BtnUpdate to the INSERT path.
        TxtProdNo.Text = "(新規作成)"
        TxtProdName.Clear()
        TxtPrice.Clear()
        CmbTaxRate.SelectedIndex = -1
    End Sub

    Private Sub Control_Enter(sender As Object, e As EventArgs) Handles TxtProdNo.Enter, LstProdList.Enter, BtnUpdate.Enter, BtnDelete.Enter, BtnBack.Enter, BtnClear.Enter, CmbTaxRate.Enter, TxtPrice.Enter, TxtProdName.Enter
        Dim iTabIndex As Integer
        Dim sGuide As String
        'Guide表示
        Dim ctrl As Control = CType(sender, Control)
        iTabIndex = ctrl.TabIndex
        ' The guide text is looked up by the entered control's tab index and shown in SGuideLabel.
        sGuide = GuideCtrl.GetGuideText(Me, iTabIndex, 0)
        SGuideLabel.Text = sGuide
    End Sub

    Private Sub ProductMaster_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        'エンターキーでフォーカス移動
        '明示ルール
        '1.各コントロール Enter動作は「これ」
        'エリア　テキストコントロール　Shift+エンターは前 エンターは次へ　next/last
        'ボタン(cancel以外) Enterでフォーカスを先頭へ
        'ボタン(cancel     ) Enterで内容修正なしとしてメインへ戻る

        If e.KeyCode = Keys.Enter Then
            '原則Enterで次のフォーカスへ
            Dim goNext As Boolean

            goNext = False
            ' In the list view, Enter does not move focus, so the list keeps its own handling.
            If TypeOf Me.ActiveControl Is ListView Then
                'リストボックスへの対応(リストボックスをエンターキーKeyDown時にチェック)
                'リストボックスにフォーカスがある状態ならそのままリスト移動
                goNext = True
            End If

            ' Only exactly Shift+Enter moves back, because any other modifier set, such as Ctrl,
            ' differs from Keys.Shift and moves forward. SelectNextControl skips non-tab-stop
            ' controls, includes nested ones and wraps around.
            If Not goNext = True Then
                'リストボックスを扱っていない場合の処理として、
                'エンターは次へ、シフト+エンターは前へ
                Dim changeTabOrder As Boolean

                'Shiftキーが押されているか調べる
                If e.Modifiers <> Keys.Shift Then
                    '押されていないときは、次へ移動
                    changeTabOrder = True
                Else
                    '押されているときは、前へ移動
                    changeTabOrder = False
                End If

                'フォーカスを移動する
                Me.SelectNextControl(Me.ActiveControl, changeTabOrder, True, True, True)
            End If
        End If
        ' Escape closes the form through the back button's handler.
        If e.KeyCode = Keys.Escape Then
            'キャンセル　戻るボタンと同じ処理
            BtnBack_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Returns column 1 (SalesTaxRate) of the row whose number matches. With no match it returns 0,
    ''' and with several matches the last one wins.
    ''' </summary>
    Private Function GetSalesTaxRate(iTaxNo As Integer)
        'データテーブル名を指定する
        Dim dTable As DataTable = ds.Tables("SalesTaxRateMaster")

        '税率表示
        Dim dtRate As DataRow
        Dim taxPer As Integer
        For Each dtRate In dTable.Select("SalesTaxRateNo = " & iTaxNo.ToString)
            taxPer = dtRate.Item(1)
        Next

        Return taxPer
    End Function

    ''' <summary>
    ''' Reverse of GetSalesTaxRate: filters on the rate and returns column 0 (SalesTaxRateNo), or 0
    ''' when no row matches.
    ''' </summary>
    Private Function GetSalesTaxRateNo(iTax As Integer)
        'データテーブル名を指定する
        Dim dTable As DataTable = ds.Tables("SalesTaxRateMaster")

        '税率表示
        Dim dtRate As DataRow
        Dim taxNo As Long
        For Each dtRate In dTable.Select("SalesTaxRate = " & iTax.ToString)
            taxNo = dtRate.Item(0)
        Next

        Return taxNo
    End Function

    ''' <summary>
    ''' Fills the form-level ds rather than a local one, so the table lasts for the life of the
    ''' form.
    ''' </summary>
    Private Sub GetSalesTaxRateMaster()

        'Datasetへ代入(税金マスタテーブル)
        Dim SqlCmd As New SQLiteDataAdapter("SELECT SalesTaxRateNo,SalesTaxRate FROM SalesTaxRateMaster ORDER BY SalesTaxRateNo", objConnect)
        'Fill にて 新たにテーブル名SalesTaxRateMasterを作成
        SqlCmd.Fill(ds, "SalesTaxRateMaster")

    End Sub

    ''' <summary>
    ''' Only digits, commas and backspace are accepted from typing.
    ''' </summary>
    Private Sub TxtPrice_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtPrice.KeyPress
        '入力を数値とカンマに制限し、その他が入った場合は無効にする
        If (e.KeyChar < "0"c Or e.KeyChar > "9"c) And e.KeyChar <> vbBack And e.KeyChar <> "," Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' The text is reformatted with thousands separators, e.g. 1200 becomes 1,200. The commas are
    ''' removed again before saving.
    ''' </summary>
    Private Sub TxtPrice_Leave(sender As Object, e As EventArgs) Handles TxtPrice.Leave
        If TxtPrice.Text.Replace(",", "") <> "" Then
            '3けたごとのカンマをつけて文字列へ変換(今回は表示のみで元の変数は金額のみの数値)
            TxtPrice.Text = String.Format("{0:#,0}", CType(TxtPrice.Text, Long))
        Else
            ' Commas alone are no price.
            TxtPrice.Clear()
        End If
    End Sub
End Class
