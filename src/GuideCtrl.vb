' Supplies the Japanese guide texts for the program's forms and attaches them as tooltips to every
' button on a form. GetGuideText picks a per-form array by the form's Name and indexes it, so each
' array's order must follow the tab order of that form's controls. SetButtonToolTip gathers
' buttons through the recursive GetButtonControl and looks each one up by its TabIndex. Option
' Compare Text makes the Select Case on form names compare as text, ignoring case, so a form named
' "menu" still matches.
Option Compare Text
Option Strict On
Option Explicit On

Public Class GuideCtrl

    ''' <summary>
    ''' Indexed by control TabIndex on the form named Menu. An entry's position, not its wording,
    ''' decides which button shows it, so inserting an entry shifts every later tooltip.
    ''' </summary>
    Private Shared MenuGuide() As String = {
        "請求書、納品書情報の入力および印刷を行います。",
        "帳票のカスタマイズ設定を行います。",
        "顧客先情報の登録を行います。",
        "商品情報の登録を行います。",
        "製品情報（Lot）の登録を行います。",
        "自社情報の登録を行います。",
        "請求書・納品書発行ツールを終了します。"
    }

    Private Shared ProductMasterGuide() As String = {
        "４桁の商品管理No.を入力します。",
        "商品名を入力します。",
        "商品の単価を入力します。",
        "消費税率を選択します。",
        "参照する商品を選択します。",
        "商品Noをクリアし、新規登録します。",
        "商品情報を登録、更新します。",
        "商品情報を削除します。",
        "メイン画面に戻ります。"
    }

    Private Shared CustomerMasterGuide() As String = {
        "４桁の顧客管理No.を入力します。",
        "顧客先の会社名を入力します。",
        "顧客先の担当者の氏名を入力します。",
        "顧客先住所の郵便番号を３桁 + ４桁のハイフン（-）区切りで入力します。",
        "顧客先の電話番号をハイフン（-）区切りで入力します。",
        "顧客先の住所を入力します。",
        "入力した顧客先情報をクリアし、新規登録します。",
        "入力した顧客先情報を保存します。",
        "顧客No.の顧客先情報を削除します。",
        "登録されている顧客先情報の一覧です。",
        "メニュー画面に戻ります。"
    }

    Private Shared LotMasterGuide() As String = {
        "登録済みの商品Noを選択します。",
        "製品名を入力します。",
        "製品のLotNoを入力します。",
        "製品の単価を入力します。",
        "製品Noをクリアし、新規登録します。",
        "製品情報を登録します。",
        "製品情報を削除します。",
        "参照する製品を選択します。",
        "メイン画面に戻ります。"
    }

    Private Shared MyCompanyMasterGuide() As String = {
        "自社の会社名を入力します。",
        "自社の適格請求書発行事業者番号を入力します。",
        "自社住所の郵便番号を３桁 + ４桁のハイフン（-）区切りで入力します。",
        "自社の住所を入力します。",
        "自社の電話番号をハイフン（-）区切りで入力します。",
        "自社のFAX番号をハイフン（-）区切りで入力します。",
        "自社のメールアドレスを入力します。",
        "自社の担当者の氏名を入力します。",
        "自社の標準税率を選択します。",
        "入力した自社情報を保存します。",
        "メイン画面に戻ります。"
    }

    Private Shared DataViewGuide() As String = {
        "選択した顧客先で一覧の絞り込みを行います。選択後、「検索」ボタンで絞り込みを行います。",
        "チェックをつけると選択した日付以降の請求書発行日で一覧の絞り込みを行います。選択後、「検索」ボタンで絞り込みを行います。",
        "チェックをつけると選択した日付以前の請求書発行日で一覧の絞り込みを行います。選択後、「検索」ボタンで絞り込みを行います。",
        "チェックをつけると請求書発行日が未登録のデータを含んで絞り込みを行います。選択後、「検索」ボタンで絞り込みを行います。",
        "チェックをつけると選択した日付以降の納品書発行日で一覧の絞り込みを行います。選択後、「検索」ボタンで絞り込みを行います。",
        "チェックをつけると選択した日付以前の納品書発行日で一覧の絞り込みを行います。選択後、「検索」ボタンで絞り込みを行います。",
        "チェックをつけると納品書発行日が未登録のデータを含んで絞り込みを行います。選択後、「検索」ボタンで絞り込みを行います。",
        "指定した条件で絞り込みを行います。",
        "登録してある伝票データの一覧です。選択して「Enter」キー、もしくはダブルクリックで伝票データの詳細画面に移行します。",
        "新規の伝票データを作成します。",
        "一覧で選択している伝票データを削除します。",
        "一覧でチェックがついている伝票データの請求書、納品書を印刷します。",
        "一覧に表示されている伝票データの合計表を印刷します。",
        "メニュー画面に戻ります。"
    }

    ''' <summary>
    ''' Position 3 is never returned by GetGuideText, because index 3 on the DataDetail form is sent
    ''' to DataDetailGridGuide by column instead.
    ''' </summary>
    Private Shared DataDetailGuide() As String = {
        "現在表示している伝票データの管理Noです。",
        "請求書、納品書に出力する取引先を選択します。「顧客マスタ管理」で登録した会社名から選択します。",
        "請求書、納品書に出力する件名を入力します。",
        "請求書、納品書に出力する商品情報の詳細を入力します。行を選択して「DELETE」キーで選択した行を削除します。",
        "消費税率0%の商品情報の「金額」の合計金額が表示されます。",
        "消費税率8%の商品情報の「金額」の合計金額が表示されます。",
        "消費税率10%の商品情報の「金額」の合計金額が表示されます。",
        "各商品情報の「金額」の合計金額が表示されます。",
        "消費税率8%の「小計」金額の税額を（小数点以下端数切捨て）計算し表示されます。",
        "消費税率10%の「小計」金額の税額を（小数点以下端数切捨て）計算し表示されます。",
        "「税額」の合計金額が表示されます。",
        "「小計」+「税額」の金額が表示されます。",
        "請求書に出力する請求書Noを入力します。",
        "請求書に出力する支払期限を入力します。",
        "請求書に出力する請求日を入力します。",
        "請求書に出力する備考を入力します。",
        "納品書に出力する納品書Noを入力します。",
        "納品書に出力する納品日を入力します。",
        "チェックをつけると請求書に「修正済み」を出力します。",
        "入力、変更した内容で、伝票データを更新します。",
        "伝票データ一覧画面に戻ります。"
    }

    ''' <summary>
    ''' Indexed by grid column (iColumn), not by TabIndex, and read only when GetGuideText is asked
    ''' for index 3 of DataDetail.
    ''' </summary>
    Private Shared DataDetailGridGuide() As String = {
        "取引日を入力します。",
        "請求書、納品書に出力する商品を選択します。「商品マスタ管理」で登録した商品から選択します。",
        "「商品名」で選択した商品のLotNo.を選択します。「製品マスタ管理」で登録したLotNo.から選択します。（省略可）",
        "数量を入力します。",
        "「商品名」のみを選択した場合は「商品マスタ管理」、「LotNo.」を選択した場合は「製品マスタ管理」で登録した単価が表示されます。",
        "金額を入力します。「数量」×「単価」の金額が表示されます。",
        "税率を選択します。"
     }

    ''' <summary>
    ''' Four empty entries, so indexes 0 to 3 on OutputCheck give the same empty text as an
    ''' out-of-range index.
    ''' </summary>
    Private Shared OutputCheckGuide() As String = {"", "", "", ""}

    Private Shared RepCustomizeGuide() As String = {
        "カスタマイズする帳票を選択します。",
        "カスタマイズする帳票の名称を入力します。",
        "カスタマイズ情報をクリアし、新規作成します。",
        "帳票の種別を「請求書」、「納品書」、「合計表」から選択します。",
        "帳票のテンプレートファイルを選択します。",
        "帳票のテンプレートファイルを選択します。",
        "テンプレートファイルに設定されたセル名称の一覧を取得します。",
        "帳票の出力項目を設定します。",
        "帳票のカスタマイズ設定を保存します。",
        "変更内容をキャンセルし、元の状態に戻します。",
        "メニュー画面に戻ります。"
    }

    ''' <summary>
    ''' Returns the guide text for control position iIdx on FormInfo. It returns an empty string
    ''' when iIdx is negative, when the form name matches no case, or when iIdx is past the end of
    ''' the chosen array. For example, iIdx 6 on ProductMaster returns its seventh entry, while iIdx
    ''' 9 there exceeds UBound 8 and gives an empty string.
    ''' </summary>
    Public Shared Function GetGuideText(FormInfo As Form, iIdx As Integer, Optional iColumn As Integer = 0) As String
        Dim sResult As String = ""
        ' Checks the lower bound once for all arrays, so each Case below checks only the upper
        ' bound.
        If iIdx < 0 Then
            Return sResult
        End If
        Select Case FormInfo.Name
            Case "Menu"
                If iIdx <= UBound(MenuGuide) Then
                    sResult = MenuGuide(iIdx)
                End If
            Case "ProductMaster"
                If iIdx <= UBound(ProductMasterGuide) Then
                    sResult = ProductMasterGuide(iIdx)
                End If
            Case "CustomerMaster"
                If iIdx <= UBound(CustomerMasterGuide) Then
                    sResult = CustomerMasterGuide(iIdx)
                End If
            Case "LotMaster"
                If iIdx <= UBound(LotMasterGuide) Then
                    sResult = LotMasterGuide(iIdx)
                End If
            Case "MyCompanyMaster"
                If iIdx <= UBound(MyCompanyMasterGuide) Then
                    sResult = MyCompanyMasterGuide(iIdx)
                End If
            Case "DataView"
                If iIdx <= UBound(DataViewGuide) Then
                    sResult = DataViewGuide(iIdx)
                End If
            Case "DataDetail"
                ' The detail grid sits at index 3, so its text depends on the column instead.
                ' iColumn defaults to 0, which gives the first column's text when a caller omits
                ' it.
                If iIdx = 3 Then
                    If iColumn <= UBound(DataDetailGridGuide) Then
                        sResult = DataDetailGridGuide(iColumn)
                    End If
                Else
                    If iIdx <= UBound(DataDetailGuide) Then
                        sResult = DataDetailGuide(iIdx)
                    End If
                End If
            Case "OutputCheck"
                If iIdx <= UBound(OutputCheckGuide) Then
                    sResult = OutputCheckGuide(iIdx)
                End If
            Case "RepCustomize"
                If iIdx <= UBound(RepCustomizeGuide) Then
                    sResult = RepCustomizeGuide(iIdx)
                End If
        End Select
        Return sResult
    End Function

    ''' <summary>
    ''' Creates a fresh ToolTip on each call and binds every button found anywhere under the form to
    ''' the guide text for its TabIndex. Buttons whose index has no entry get an empty string.
    ''' Delays are in milliseconds: half a second before a tip first shows, one second between tips
    ''' when moving across controls, and ten seconds before a tip hides. ShowAlways lets tips appear
    ''' while the form is inactive.
    ''' </summary>
    Public Shared Sub SetButtonToolTip(FormInfo As Form)
        Dim objText As ToolTip
        Dim sText As String = ""
        Dim iIdx As Integer
        objText = New ToolTip()
        objText.InitialDelay = 500
        objText.ReshowDelay = 1000
        objText.AutoPopDelay = 10000
        objText.ShowAlways = True

        For Each objBtn As Control In GetButtonControl(FormInfo)
            ' TabIndex is the only link to the guide arrays, so reordering tab stops in the
            ' designer changes which text each button shows.
            iIdx = objBtn.TabIndex
            sText = GuideCtrl.GetGuideText(FormInfo, iIdx)
            objText.SetToolTip(objBtn, sText)
        Next
    End Sub

    ''' <summary>
    ''' Walks the control tree depth first, adding each button before any buttons nested in its
    ''' children. Containers such as panels are searched recursively, so buttons at every depth are
    ''' returned.
    ''' </summary>
    Private Shared Function GetButtonControl(ParentControl As Control) As ArrayList

        Dim mArrayList As New ArrayList

        'このコントロールに含まれているコントロールを列挙
        For Each ctrl As Control In ParentControl.Controls
            'Buttonコントロールか調べる
            If TypeOf ctrl Is Button Then
                mArrayList.Add(ctrl)
            End If
            '再帰呼び出し
            If ctrl.HasChildren Then
                mArrayList.AddRange(GetButtonControl(ctrl))
            End If
        Next ctrl

        Return mArrayList

    End Function

End Class
