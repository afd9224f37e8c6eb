' Edits one slip: a header with customer and title, up to ten detail rows in a grid, invoice and
' delivery-note fields, and per-rate tax totals, all read from and written to the SQLite database
' through dbCommon.objConnect. SetDenpyoNo must run before the form loads, because Load reads
' giDenpyoNo, where 0 starts a new slip. Load fills the tax-rate table into ds and the customer
' list into giCompanyNo before DetailDisp rebuilds the grid and loads the slip. Grid edits flow
' through the combo and cell events into CalcPrice and CalcTotal, which refresh the totals text
' boxes. The update button validates with UpdateCheck, then DataUpdate writes five tables in one
' transaction, and DetailDisp reloads the saved slip.
Option Compare Text

Imports System.Data.SQLite

Public Class DataDetail

    '/* SubFunctions */

    '/* Fields */
    ReadOnly aryColHeader As String() = {"取引日", "商品名", "Lot№", "数量", "単価", "金額",
        "税率"}
    ''' <summary>
    ''' Column widths, matched to aryColHeader by index; InitDetailGrid reads indexes 0 to 6 of both
    ''' arrays, so each needs exactly seven entries in grid column order.
    ''' </summary>
    ReadOnly aryColLength As Integer() = {122, 260, 102, 95, 112, 112, 52}
    ''' <summary>
    ''' Column names matched by index: the plain text columns (3, 4, 5) take their names from here,
    ''' and the other columns are given the same names elsewhere, so every Columns("...") lookup in
    ''' this class depends on these strings.
    ''' </summary>
    ReadOnly arrColName As String() = {"TradingDay", "ProdName", "Lot", "Quantity", "UnitPrice",
        "Price", "SalesTaxRate"}
    ''' <summary>
    ''' Holds the SalesTaxRateMaster table, filled once on Load; the tax combo column binds to it,
    ''' and CalcTotal looks up the percentages for rate numbers 1 and 2 in it.
    ''' </summary>
    Public ds As New DataSet("taxTable")

    ''' <summary>
    ''' Company numbers in the same order as the customer combo, shifted by one: giCompanyNo(k)
    ''' belongs to combo item k + 1, because item 0 is the blank entry.
    ''' </summary>
    Private giCompanyNo() As Integer
    ''' <summary>
    ''' Slip number to show: 0 or less means a new slip, which also switches UpdateCheck to its
    ''' duplicate-number test; after a successful save it is set to the saved number.
    ''' </summary>
    Private giDenpyoNo As Integer
    ''' <summary>
    ''' The combo editing control currently in use; EditingControlShowing attaches the
    ''' SelectedIndexChanged handler to it and CellEndEdit detaches it and resets this to Nothing,
    ''' so the reused control never carries the handler twice.
    ''' </summary>
    Private DataGridViewComboBox As DataGridViewComboBoxEditingControl = Nothing
    Private giRow As Integer
    ''' <summary>
    ''' Set by CellEnter and cleared by CellClick, so only the first click after entering a product
    ''' or lot cell opens its drop-down.
    ''' </summary>
    Private gbGridEnter As Boolean
    ''' <summary>
    ''' Company default tax-rate number, 2 unless MyCompanyMaster holds another value; used for rows
    ''' whose product has no rate of its own.
    ''' </summary>
    Private giCompTaxNo As Long
    ''' <summary>
    ''' Product list behind the product combo column (code, name, tax-rate number); the
    ''' product-change handler also searches it for the product's default tax rate.
    ''' </summary>
    Private gProdTable As New DataTable("ProdTable")
    ''' <summary>
    ''' Row cap enforced by MaxRowControl.
    ''' </summary>
    Private giMAXROW = 10

    '/* Controls */
    Private Sub DataDetail_Load(sender As Object, e As EventArgs) _
        Handles MyBase.Load
        '/* 処理概要 /*
        'Loadイベント
        '/* 処理 /*
        Dim strSQL As String = ""
        Dim selectCommand As SQLiteCommand
        Dim reader As SQLiteDataReader

        '//自社の消費税率(初期値)の取得
        strSQL = ""
        ' A NULL rate number comes back as 2, so the value read is never NULL.
        strSQL &= "Select IFNULL(SalesTaxRateNo, 2) AS SalesTaxRateNo"
        strSQL &= "  FROM MyCompanyMaster"
        selectCommand = dbCommon.objConnect.CreateCommand
        selectCommand.CommandText = strSQL
        ' Used when MyCompanyMaster has no row at all.
        giCompTaxNo = 2
        reader = selectCommand.ExecuteReader
        If reader.Read Then
            ' A stored -1 also keeps the default of 2.
            If reader.GetValue(0) <> -1 Then
                giCompTaxNo = reader.GetValue(0)
            End If
        End If
        ' The steps below run in a fixed order: the tax table must be in ds before DetailDisp,
        ' because InitDetailGrid binds the tax column to it, and the customer combo must be filled
        ' before DetailDisp, because the slip's customer is found through giCompanyNo.
        reader.Close()

        ' Get SalesTaxRateMaster
        GetSalesTaxRateMaster()

        ' Create Tooltip
        GuideCtrl.SetButtonToolTip(Me)

        'データセット
        Call CreateCustomerCmb()

        '初期表示処理
        Call DetailDisp(giDenpyoNo)

        'ウィンドウタイトルを変更できないように調整
        Me.FormBorderStyle = FormBorderStyle.FixedSingle

    End Sub

    ''' <summary>
    ''' Also reached from the form's Escape key handler.
    ''' </summary>
    Private Sub BtnBack_Click(sender As Object, e As EventArgs) _
        Handles BtnBack.Click
        '/* 処理概要 /*
        '戻るボタンクリック

        Me.Close()
    End Sub

    '/* Function */
    Private Sub DetailDisp(ByVal iNo As Integer)
        ' Clears every input, rebuilds the grid columns, then either prepares a new slip (free
        ' number, today's dates, pay limit) or loads an existing slip's customer, title, rows and
        ' print fields, and finally recomputes the totals from the grid.
        Dim iCompanyNo As Integer
        Dim iIndex As Integer
        Dim i As Integer

        '初期化
        Call InitHeader()
        Call InitTotal()
        Call InitDocPrintData()
        ' Rebuilding the columns also empties the grid, so calling this again after a save starts
        ' from no rows.
        If Not InitDetailGrid() Then
            MessageBox.Show("データグリッドの初期化に失敗しました。",
                "初期化エラー", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Me.Close()
        End If

        '新規作成
        If iNo = 0 Then
            Dim iNewNo As Integer
            iNewNo = dbCommon.GetBlankNo(DENPYOU_DATA)
            ' A zero from GetBlankNo means no free slip number is left.
            If iNewNo = 0 Then
                MessageBox.Show("伝票Noの空きがありません。" & vbCrLf &
                   "不要な伝票を削除してから登録してください。",
                   "新規作成エラー", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Me.Close()
            End If
            ' Pads to five digits, for example 7 becomes "00007".
            TxtDocNo.Text = Format(iNewNo, "00000")

            DtSeikyuDate.Value = Now
            DtNouhinDate.Value = Now

            Dim tmpDate As Date
            ' Builds the first day of the current month; adding two months and removing a day
            ' gives the last day of the following month, e.g. from the 1st of January, +2 months
            ' is the 1st of March and −1 day is the last day of February.
            tmpDate = Date.Parse(Str(Now.Year) & "/" & Str(Now.Month) & "/01")
            tmpDate = tmpDate.AddMonths(2)
            tmpDate = tmpDate.AddDays(-1)
            DtPayLimit.Value = tmpDate

        Else '既存
            '/* データセット
            TxtDocNo.Text = Format(iNo, "00000")
            ' Locks the number for an existing slip, so a save always updates the row it was
            ' loaded from.
            TxtDocNo.Enabled = False
            '取引先
            iCompanyNo = GetCompanyNo(iNo)
            ' Stays -1 when the slip has no customer or its number is not in ClientMaster, so the
            ' selection below lands on the blank item 0.
            iIndex = -1
            ' giCompanyNo(i) belongs to combo item i + 1; see CreateCustomerCmb.
            For i = 0 To UBound(giCompanyNo)
                If iCompanyNo = giCompanyNo(i) Then
                    iIndex = i
                    Exit For
                End If
            Next i
            CmbCustomerName.SelectedIndex = iIndex + 1

            '件名
            TxtTitle.Text = GetTitle(iNo)

            'データ 
            Call DetailRead(iNo)
        End If

        ' The totals shown come from recomputing the loaded grid rows, not from the totals stored
        ' in DenpyouData.
        Call CalcTotal()
        ' Loading the grid raises CellEnter, so the flag is cleared to keep the next click from
        ' opening a drop-down.
        gbGridEnter = False
    End Sub

    ''' <summary>
    ''' Must be called before the form is shown; 0 opens the form for a new slip.
    ''' </summary>
    Public Sub SetDenpyoNo(ByVal iNo As Integer)
        giDenpyoNo = iNo
    End Sub

    ''' <summary>
    ''' Fills the customer combo with a blank first item followed by all client names in CompanyNo
    ''' order, and rebuilds giCompanyNo in step with it; returns True in every case.
    ''' </summary>
    Private Function CreateCustomerCmb() As Boolean
        '/* 処理概要 /*
        '得意先も象をコンボボックスにセット

        '/* 処理 /*
        Dim strSQL As String = ""
        Dim selectCommand As SQLiteCommand
        Dim reader As SQLiteDataReader
        Dim iIndex As Integer

        '    CREATE TABLE [ClientMaster] (
        '  [CompanyNo] integer NOT NULL PRIMARY KEY AUTOINCREMENT,
        '  [CompanyName] VARCHAR(50),
        '  [ZipCode] VARCHAR(10),
        '  [Address] VARCHAR(200),
        '  [Tel] VARCHAR(15),
        '  [Fax] VARCHAR(15)
        ');

        strSQL = ""
        ' NULL names become "", so every client still gets a combo item and the positions stay
        ' aligned with giCompanyNo.
        strSQL &= "Select IFNULL(CompanyName, '') AS CompanyName, "
        strSQL &= "       CompanyNo "
        strSQL &= "  FROM ClientMaster"
        strSQL &= " ORDER BY CompanyNo"
        selectCommand = dbCommon.objConnect.CreateCommand
        selectCommand.CommandText = strSQL
        reader = selectCommand.ExecuteReader
        CmbCustomerName.Items.Clear()
        CmbCustomerName.Items.Add("")
        iIndex = 0
        ' The array starts empty, so the search in DetailDisp finds no company while ClientMaster
        ' has no rows.
        ReDim giCompanyNo(iIndex - 1)
        Do While reader.Read
            CmbCustomerName.Items.Add(reader.GetString(0))
            ' Grows the array by one per row, keeping earlier entries, so index iIndex matches
            ' combo item iIndex + 1.
            ReDim Preserve giCompanyNo(iIndex)
            giCompanyNo(iIndex) = reader.GetValue(1)
            iIndex += 1
        Loop
        reader.Close()

        Return True
    End Function

    ''' <summary>
    ''' Returns the slip's company number, or 0 when the slip has no row or its CompanyNo is NULL.
    ''' </summary>
    Private Function GetCompanyNo(ByVal iNo As Integer) As Integer
        Dim iRet As Integer
        Dim iCompanyNo As Integer = 0
        Dim reader As SQLiteDataReader

        Dim strSQL As String = ""
        strSQL &= "SELECT IFNULL(CompanyNo, 0) AS CompanyNo"
        strSQL &= "  FROM DenpyouData"
        ' Str puts a leading space before a non-negative number, which SQL ignores.
        strSQL &= " WHERE DenpyouNo = " & Str(iNo)
        Dim selectCommand As SQLiteCommand
        selectCommand = dbCommon.objConnect.CreateCommand
        selectCommand.CommandText = strSQL
        reader = selectCommand.ExecuteReader
        If reader.Read Then
            iCompanyNo = reader.GetValue(0)
        End If
        reader.Close()
        iRet = iCompanyNo

        Return iRet
    End Function

    ''' <summary>
    ''' Returns the slip's title, or "" when the slip has no row or no title.
    ''' </summary>
    Private Function GetTitle(ByVal iNo As Integer) As String
        Dim sRet As String
        Dim sTitle As String = ""
        Dim reader As SQLiteDataReader

        Dim strSQL As String = ""
        strSQL &= "SELECT IFNULL(Title, '') AS Title"
        strSQL &= "  FROM DenpyouData"
        strSQL &= " WHERE DenpyouNo = " & Str(iNo)
        Dim selectCommand As SQLiteCommand
        selectCommand = dbCommon.objConnect.CreateCommand
        selectCommand.CommandText = strSQL
        reader = selectCommand.ExecuteReader
        If reader.Read Then
            sTitle = reader.GetString(0)
        End If
        reader.Close()
        sRet = sTitle

        Return sRet
    End Function

    ''' <summary>
    ''' An empty lot number gives the product's price from ProductMaster, otherwise the lot's price
    ''' from LotMaster for that product and lot; 0 when no row matches or the price is NULL.
    ''' </summary>
    Private Function GetUnitPrice(ByVal iProdCode As Integer, ByVal sLotNo As String) As Long
        Dim lRet As Long
        Dim lUnitPrice As Long = 0
        Dim reader As SQLiteDataReader
        Dim strSQL As String

        strSQL = ""
        If sLotNo = "" Then
            strSQL &= "SELECT IFNULL(UnitPrice, 0) As UnitPrice"
            strSQL &= "  FROM ProductMaster"
            strSQL &= " WHERE ProductNo = " & Str(iProdCode)
        Else
            strSQL &= "SELECT IFNULL(UnitPrice, 0) As UnitPrice"
            strSQL &= "  FROM LotMaster"
            strSQL &= " WHERE ProductNo = " & Str(iProdCode)
            strSQL &= "   AND LotNo = @LotNo"
        End If
        Dim selectCommand As SQLiteCommand
        selectCommand = dbCommon.objConnect.CreateCommand
        selectCommand.CommandText = strSQL
        ' The parameter is added only on the lot branch, the only query that contains @LotNo.
        If sLotNo <> "" Then
            selectCommand.Parameters.AddWithValue("@LotNo", sLotNo)
        End If
        reader = selectCommand.ExecuteReader
        If reader.Read Then
            ' Read as a 64-bit integer, matching the Long unit-price cells.
            lUnitPrice = reader.GetInt64(0)
        End If
        reader.Close()
        lRet = lUnitPrice

        Return lRet
    End Function


    Private Sub InitHeader()
        '/* 処理概要 /*
        '初期化処理

        '//伝票No
        TxtDocNo.Text = ""

        '//件名
        TxtTitle.Text = ""

    End Sub

    ''' <summary>
    ''' Builds the seven grid columns in order (date, product, lot, quantity, unit price, price, tax
    ''' rate) and returns False if one of the combo-column builders reports failure.
    ''' </summary>
    Private Function InitDetailGrid() As Boolean
        '/* 処理概要 /*
        '明細データの初期化

        Dim Coldate As DataGridViewDateColumn
        Coldate = New DataGridViewDateColumn
        Dim ColCmb01 As DataGridViewComboBoxColumn
        ColCmb01 = New DataGridViewComboBoxColumn
        Dim ColCmb02 As DataGridViewComboBoxColumn
        ColCmb02 = New DataGridViewComboBoxColumn
        Dim ColCmb03 As DataGridViewComboBoxColumn
        ColCmb03 = New DataGridViewComboBoxColumn

        ' DataGridView の列の定義
        InitDetailGrid = False
        If Not GetProdCmbCol(ColCmb01) Then
            Exit Function
        End If
        ' The lot column starts with an empty list; each row gets its own list later as a
        ' replacement cell from CreateGridLotCmb.
        If Not GetLotCmbCol(ColCmb02, -1) Then
            Exit Function
        End If
        If Not GetSTRCmbCol(ColCmb03) Then
            Exit Function
        End If

        'DataGridViewのカラム初期化
        With GrdDetail
            .Columns.Clear()

            '//グリッドの色設定

            .BackgroundColor = Color.LightGray
            .RowsDefaultCellStyle.BackColor = Color.Honeydew
            .AlternatingRowsDefaultCellStyle.BackColor = Color.Ivory

            '************ヘッダの設定******************
            For i As Integer = 0 To 6
                ' The loop index is the column position, so the If branches and the three arrays
                ' must agree on the order.
                If i = 0 Then
                    Coldate.HeaderText = aryColHeader(i)
                    Coldate.Name = "TradingDay"
                    .Columns.Add(Coldate)
                ElseIf i = 1 Then
                    ColCmb01.HeaderText = aryColHeader(i)
                    .Columns.Add(ColCmb01)
                ElseIf i = 2 Then
                    ColCmb02.HeaderText = aryColHeader(i)
                    .Columns.Add(ColCmb02)
                ElseIf i = 4 Then
                    ' Unit price is read-only because it is always filled from the product or lot
                    ' master by the combo handler.
                    .Columns.Add(arrColName(i), aryColHeader(i))
                    ' "#,0" shows thousands separators without decimals, e.g. 1234567 as
                    ' "1,234,567".
                    .Columns.Item(i).DefaultCellStyle.Format = "#,0"
                    .Columns(i).ReadOnly = True
                    .Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
                ElseIf i = 6 Then
                    ColCmb03.HeaderText = aryColHeader(i)
                    .Columns.Add(ColCmb03)
                Else
                    .Columns.Add(arrColName(i), aryColHeader(i))
                    .Columns.Item(i).DefaultCellStyle.Format = "#,0"
                    .Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
                    If i = 3 Then
                        ' Limits quantity input to nine characters.
                        CType(.Columns(i), DataGridViewTextBoxColumn).MaxInputLength = 9
                    End If
                End If

                .Columns(i).Width = aryColLength(i)
            Next
        End With

        InitDetailGrid = True
    End Function

    ''' <summary>
    ''' Blanks every subtotal, tax and total box; CalcTotal refills them.
    ''' </summary>
    Private Sub InitTotal()

        TxtSub0.Text = ""
        TxtSub8.Text = ""
        TxtSub10.Text = ""
        TxtSubTotal.Text = ""
        TxtTax8.Text = ""
        TxtTax10.Text = ""
        TxtTaxTotal.Text = ""
        TxtTotal.Text = ""

    End Sub

    ''' <summary>
    ''' Clears the invoice and delivery-note fields; the write functions later test the date pickers
    ''' with IsNull to decide between NULL and a yyyymmdd number.
    ''' </summary>
    Private Sub InitDocPrintData()
        '/* 処理概要 /*
        '請求書出力項目の初期化

        TxtSeikyuNo.Text = ""
        TxtSeikyuNote.Text = ""
        DtPayLimit.Value = Nothing
        DtSeikyuDate.Value = Nothing
        DtNouhinDate.Value = Nothing
        TxtNouhinNo.Text = ""

        CheckFixed.Checked = False

    End Sub

    ''' <summary>
    ''' Loads the detail rows and then the print fields, stopping at the first step that returns
    ''' False.
    ''' </summary>
    Private Function DetailRead(ByVal iNo As Integer) As Boolean
        '/* 処理概要 /*
        '伝票データから明細データ,請求書印刷項目,納品書印刷項目を読み込む
        '/* 引数 /*
        'Integer iNo : 伝票No
        '/* 戻り値 /*
        'Boolean : True=出力成功, False=出力失敗

        '/* 処理 /* 
        Dim bRet As Boolean = False

        '明細データ
        bRet = DataGridDisp(iNo)

        If Not bRet Then
            Return bRet
        End If

        bRet = OutputDataDisp(iNo)

        If Not bRet Then
            Return bRet
        End If

        Return bRet

    End Function

    ''' <summary>
    ''' Adds one grid row per detail record of the slip, in MeisaiNo order, swaps in a per-product
    ''' lot list for each row and selects the stored lot when it is in that list; returns True in
    ''' every case.
    ''' </summary>
    Private Function DataGridDisp(ByVal iNo As Integer) As Boolean
        Dim adp As New SQLiteDataAdapter
        Dim aryData As String()
        Dim aryNData As Long()
        Dim aryDDate As Date()
        Dim reader As SQLiteDataReader

        '/* 処理 /* 
        Dim strSQL As String = ""
        strSQL &= "SELECT IFNULL(PM.ProductNo, 0) AS 商品コード "
        strSQL &= "      ,IFNULL(LM.LotNo, '') AS ロット№ "
        strSQL &= "      ,IFNULL(MD.Quantity, 0) AS 数量 "
        ' A lot-specific price takes precedence over the product price, and 0 is used when neither
        ' exists.
        strSQL &= "      ,IFNULL( IFNULL(LM.UnitPrice, PM.UnitPrice), 0) AS 単価 "
        strSQL &= "      ,IFNULL(MD.Price, 0) AS 金額 "
        ' A NULL rate number reads back as 1.
        strSQL &= "      ,IFNULL(MD.SalesTaxRateNo, 1) AS 消費税率No "
        strSQL &= "      ,IFNULL(STR.SalesTaxRate, 8) AS 消費税率 "
        ' Trading days are stored as yyyymmdd integers; NULL becomes 0, which YmdToDate turns into
        ' the default Date value.
        strSQL &= "      ,IFNULL(MD.TradingDay, 0) AS 取引日 "

        strSQL &= "  FROM MeisaiData AS MD "
        strSQL &= "  LEFT OUTER JOIN ProductMaster AS PM "
        strSQL &= "  ON MD.ProductNo = PM.ProductNo "
        strSQL &= "  LEFT OUTER JOIN LotMaster AS LM "
        strSQL &= "  ON  MD.ProductNo = LM.ProductNo "
        strSQL &= "  AND MD.LotNo = LM.LotNo "
        strSQL &= "  LEFT OUTER JOIN SalesTaxRateMaster AS STR "
        strSQL &= "  ON  MD.SalesTaxRateNo = STR.SalesTaxRateNo "
        strSQL &= " WHERE MD.DenpyouNo = " & Str(iNo)
        strSQL &= " ORDER BY MD.MeisaiNo "
        Dim readCommand As SQLiteCommand
        readCommand = dbCommon.objConnect.CreateCommand
        readCommand.CommandText = strSQL
        reader = readCommand.ExecuteReader
        Dim i As Integer
        Dim iloop As Integer = 0
        Dim iProdNo As Integer
        ' Reused only as a variable: CreateGridLotCmb replaces it with a new cell on each call, so
        ' every row gets its own lot cell.
        Dim cb As New DataGridViewComboBoxCell
        Do While reader.Read

            ReDim aryData(1)
            ReDim aryNData(3)
            ReDim aryDDate(1)

            'データを配列にセット

            ''//商品コード
            iProdNo = reader.GetInt32(0)

            '//Lot№
            aryData(1) = reader.GetString(1)


            ' Quantity, unit price, price and tax-rate number, in that order, which matches grid
            ' columns 3 to 6.
            aryNData(0) = reader.GetInt64(2)
            aryNData(1) = reader.GetInt64(3)
            aryNData(2) = reader.GetInt64(4)
            aryNData(3) = reader.GetInt64(5)

            aryDDate(1) = YmdToDate(reader.GetInt64(7))

            ''//データセット
            Me.GrdDetail.Rows.Add(aryDDate(1), iProdNo, "",
                            aryNData(0),
                            aryNData(1), aryNData(2), aryNData(3))

            If CreateGridLotCmb(iProdNo, cb) Then
                Me.GrdDetail(Me.GrdDetail.Columns("Lot").Index, iloop) = cb
            End If
            ' A stored lot that is not in the product's current lot list leaves the lot cell
            ' blank.
            For i = 0 To cb.Items.Count - 1
                If cb.DataSource.Rows(i).ItemArray(0) = aryData(1) Then
                    Me.GrdDetail.Rows(iloop).Cells(Me.GrdDetail.Columns("Lot").Index).Value = aryData(1)
                    Exit For
                End If
            Next

            iloop += 1
            ' Rechecked after each added row, so loading a full slip also turns off the grid's
            ' new-row line.
            MaxRowControl()

        Loop

        reader.Close()

        Return True

    End Function

    ''' <summary>
    ''' Reads the invoice and delivery-note fields; left joins keep the slip row even when either
    ''' table lacks a matching row, and the IFNULL defaults then clear the fields; returns True even
    ''' when the slip is missing.
    ''' </summary>
    Private Function OutputDataDisp(ByVal iNo As Integer) As Boolean
        '/* 処理概要 /*
        '請求書・納品書出力項目を伝票データから読み込む
        '/* 引数 /*
        'Integer iNo : 伝票No
        '/* 戻り値 /*
        'Boolean : True=出力成功, False=出力失敗

        '/* 処理 /*
        Dim reader As SQLiteDataReader
        Dim strSQL As String
        Dim iDate As Integer
        Dim ddate As DateTime = Nothing

        OutputDataDisp = False

        strSQL = ""
        strSQL &= "SELECT DD.DenpyouNo As 伝票データ"
        strSQL &= "      ,IFNULL(SD.SeikyuNo, '') AS 請求書No"
        strSQL &= "      ,IFNULL(SD.PayLimit, 0) AS 支払期日"
        strSQL &= "      ,IFNULL(SD.SeikyuDate, 0) AS 請求日"
        strSQL &= "      ,IFNULL(SD.Note, '') AS 請求書備考"
        strSQL &= "      ,IFNULL(SD.FixedFlag, 0) AS 修正済みフラグ"
        strSQL &= "      ,IFNULL(ND.NouhinNo, '') AS 納品書No"
        strSQL &= "      ,IFNULL(ND.NouhinDate, 0) AS 納品日"
        strSQL &= "      ,IFNULL(ND.Note, '') AS 納品書備考"

        strSQL &= "  FROM DenpyouData As DD"
        strSQL &= "  LEFT OUTER JOIN SeikyuData AS SD"
        strSQL &= "    ON DD.DenpyouNo = SD.DenpyouNo"
        strSQL &= "  LEFT OUTER JOIN NouhinData AS ND"
        strSQL &= "    ON DD.DenpyouNo = ND.DenpyouNo"
        strSQL &= " WHERE DD.DenpyouNo =" & Str(iNo)
        Dim selectCommand As SQLiteCommand
        selectCommand = dbCommon.objConnect.CreateCommand
        selectCommand.CommandText = strSQL
        reader = selectCommand.ExecuteReader
        If reader.Read Then
            '//請求書
            TxtSeikyuNo.Text = reader.GetString(1)
            Try
                ' A value that cannot be read as a 32-bit integer is treated as 0, which clears
                ' the picker below.
                iDate = reader.GetInt32(2)
            Catch ex As Exception
                iDate = Nothing
            End Try
            ' Only positive yyyymmdd values become dates; 0 clears the picker.
            If iDate > 0 Then
                ddate = YmdToDate(iDate)
                DtPayLimit.Value = ddate
            Else
                DtPayLimit.Value = Nothing
            End If
            Try
                iDate = reader.GetInt32(3)
            Catch ex As Exception
                iDate = Nothing
            End Try
            If iDate > 0 Then
                ddate = YmdToDate(iDate)
                DtSeikyuDate.Value = ddate
            Else
                DtSeikyuDate.Value = Nothing
            End If
            TxtSeikyuNote.Text = reader.GetString(4)
            ' Only a stored 1 ticks the box; every other value unticks it.
            If reader.GetInt32(5) = 1 Then
                CheckFixed.Checked = True
            Else
                CheckFixed.Checked = False
            End If

            '//納品書
            TxtNouhinNo.Text = reader.GetString(6)
            Try
                iDate = reader.GetInt32(7)
            Catch ex As Exception
                iDate = Nothing
            End Try
            If iDate > 0 Then
                ddate = YmdToDate(iDate)
                DtNouhinDate.Value = ddate
            Else
                DtNouhinDate.Value = Nothing
            End If
        End If
        reader.Close()

        OutputDataDisp = True

        Return OutputDataDisp

    End Function

    ''' <summary>
    ''' Updates the slip's DenpyouData row if it exists, otherwise inserts one, from the document
    ''' number, customer, title and the three totals text boxes; any exception returns False, and
    ''' DataUpdate then rolls back.
    ''' </summary>
    Private Function DenpyouDataWrite() As Boolean
        '/* 処理概要 /*
        '伝票データの書き込み
        '/* 引数 /*
        'なし
        '/* 戻り値 /*
        'Boolean : True=更新成功, False=更新失敗

        '/* 処理 /*
        Dim bRet As Boolean
        Dim strSQL As String
        Dim iTargetNo As Integer
        Dim bIsExistData As Boolean

        Dim upCommand As SQLiteCommand = dbCommon.objConnect.CreateCommand

        '戻り値初期化
        bRet = False
        bIsExistData = False

        ' Throws outside the Try if the box is not a number; BtnUpd_Click runs UpdateCheck first,
        ' which rejects that case.
        iTargetNo = Integer.Parse(TxtDocNo.Text)

        Try
            '//データの存在チェック
            strSQL = " SELECT * FROM DenpyouData "
            strSQL &= " WHERE DenpyouNo = " & Str(iTargetNo)
            upCommand.CommandText = strSQL
            Dim reader As SQLiteDataReader = upCommand.ExecuteReader
            bIsExistData = reader.Read
            reader.Close()

            strSQL = ""
            If bIsExistData Then
                '//データ更新
                strSQL = " UPDATE DenpyouData SET "
                '//会社コード
                If CmbCustomerName.SelectedIndex = 0 Then
                    strSQL &= " CompanyNo = NULL,"
                Else
                    strSQL &= " CompanyNo = " &
                        Str(giCompanyNo(CmbCustomerName.SelectedIndex - 1)) & ","
                End If

                '//件名
                strSQL &= " Title = @Title,"
                ' The same command ran the existence check first; the parameter is added only now,
                ' for the write.
                upCommand.Parameters.AddWithValue("@Title", TxtTitle.Text)

                '//小計
                If Trim(TxtSubTotal.Text) <> "" Then
                    ' Separators are stripped before parsing, e.g. "1,234" becomes 1234; a value
                    ' beyond Integer range throws and fails the whole save.
                    strSQL &= " SubTotal = " & CStr(Integer.Parse _
                        (TxtSubTotal.Text.Replace(",", ""))) & ","
                Else
                    strSQL &= " SubTotal = NULL,"
                End If

                '//税額
                If Trim(TxtTaxTotal.Text) <> "" Then
                    strSQL &= " TaxTotal = " & CStr(Integer.Parse _
                       (TxtTaxTotal.Text.Replace(",", ""))) & ","
                Else
                    strSQL &= " TaxTotal = NULL,"
                End If

                '//合計
                If Trim(TxtTotal.Text) <> "" Then
                    strSQL &= " Total = " & CStr(Integer.Parse _
                       (TxtTotal.Text.Replace(",", "")))

                Else
                    strSQL &= " Total = NULL"
                End If

                strSQL &= " WHERE DenpyouNo = " & Str(iTargetNo)
            Else
                '//データ挿入

                strSQL = " INSERT INTO DenpyouData "
                strSQL &= " VALUES ( "
                '//伝票No
                strSQL &= Str(iTargetNo) & ","

                '//会社No
                If CmbCustomerName.SelectedIndex = 0 Then
                    strSQL &= "NULL,"
                Else
                    strSQL &= Str(giCompanyNo(CmbCustomerName.SelectedIndex - 1)) & ","
                End If

                '//件名
                strSQL &= "@Title,"
                upCommand.Parameters.AddWithValue("@Title", TxtTitle.Text)

                '//小計
                strSQL &= "NULL,"

                '//税額
                strSQL &= "NULL,"

                '//小計
                If Trim(TxtSubTotal.Text) <> "" Then
                    ' The INSERT is positional, so the value order must match the table's column
                    ' order: slip number, company, title, two NULLs, then subtotal, tax total and
                    ' total.
                    strSQL &= CStr(Integer.Parse _
                        (TxtSubTotal.Text.Replace(",", ""))) & ","
                Else
                    strSQL &= "NULL,"
                End If

                '//税額
                If Trim(TxtTaxTotal.Text) <> "" Then
                    strSQL &= CStr(Integer.Parse _
                        (TxtTaxTotal.Text.Replace(",", ""))) & ","
                Else
                    strSQL &= "NULL,"
                End If

                '//合計
                If Trim(TxtTotal.Text) <> "" Then
                    strSQL &= CStr(Integer.Parse _
                        (TxtTotal.Text.Replace(",", "")))
                Else
                    strSQL &= "NULL"
                End If

                strSQL &= ")"

            End If

            upCommand.CommandText = strSQL
            upCommand.ExecuteNonQuery()

            bRet = True

        Catch ex As Exception
            bRet = False
        End Try

        Return bRet

    End Function

    ''' <summary>
    ''' Deletes every detail row of the slip and re-inserts one per non-new grid row, numbering
    ''' MeisaiNo from 1 in grid order, which DataGridDisp's ORDER BY reproduces; any exception
    ''' returns False so DataUpdate rolls back the delete as well.
    ''' </summary>
    Private Function MeisaiDataWrite() As Boolean
        '/* 処理概要 /*
        '伝票明細データの書き込み
        '/* 引数 /*
        'なし
        '/* 戻り値 /*
        'Boolean : True=更新成功, False=更新失敗

        '/* 処理 /*
        Dim bRet As Boolean
        Dim strSQL As String
        Dim iTargetNo As Integer

        Dim upCommand As SQLiteCommand = dbCommon.objConnect.CreateCommand

        '戻り値初期化
        bRet = False

        iTargetNo = Integer.Parse(TxtDocNo.Text)

        Try
            '//データの削除
            strSQL = " DELETE FROM MeisaiData "
            strSQL &= " WHERE DenpyouNo = " & Str(iTargetNo)
            upCommand.CommandText = strSQL
            upCommand.ExecuteNonQuery()

            Dim iMeisaiNo As Integer
            Dim iProductNo As Integer
            Dim sLotNo As String
            Dim lQuantity As Long
            Dim lPrice As Long
            Dim iTaxRateNo As Integer

            iMeisaiNo = 0
            For iRow As Integer = 0 To GrdDetail.Rows.Count - 1


                '//新しい行は処理しない
                If Not GrdDetail.Rows(iRow).IsNewRow Then

                    iMeisaiNo += 1
                    ' The product combo's value is the product number; an unset cell converts to
                    ' 0, the code of the blank product entry.
                    iProductNo = GrdDetail.Rows(iRow).Cells(GrdDetail.Columns("ProdName").Index).Value
                    ' Can be Nothing when no lot was chosen; the parameter below binds "" in that
                    ' case.
                    sLotNo = GrdDetail.Rows(iRow).Cells(GrdDetail.Columns("Lot").Index).Value
                    ' Non-numeric or empty cells are stored as 0.
                    If Not IsNumeric(GrdDetail.Rows(iRow).Cells(GrdDetail.Columns("Quantity").Index).Value) Then
                        lQuantity = 0
                    Else
                        lQuantity = GrdDetail.Rows(iRow).Cells(GrdDetail.Columns("Quantity").Index).Value
                    End If
                    If Not IsNumeric(GrdDetail.Rows(iRow).Cells(GrdDetail.Columns("Price").Index).Value) Then
                        lPrice = 0
                    Else
                        lPrice = GrdDetail.Rows(iRow).Cells(GrdDetail.Columns("Price").Index).Value
                    End If
                    ' An empty tax cell converts to 0.
                    iTaxRateNo = GrdDetail.Rows(iRow).Cells(GrdDetail.Columns("SalesTaxRate").Index).Value

                    strSQL = ""
                    '//データ挿入
                    strSQL = " INSERT INTO MeisaiData "
                    strSQL &= " VALUES ( "
                    '//伝票No
                    strSQL &= Str(iTargetNo) & ","
                    '//明細No
                    strSQL &= Str(iMeisaiNo) & ","
                    '//商品コード
                    strSQL &= Str(iProductNo) & ","
                    '//Lot.№
                    strSQL &= "@LotNo,"
                    '//数量
                    strSQL &= Str(lQuantity) & ","
                    '//単価
                    strSQL &= Str(lPrice) & ","
                    '//消費税率No
                    strSQL &= Str(iTaxRateNo) & ","
                    '//取引日
                    If GrdDetail.Rows(iRow).Cells(GrdDetail.Columns("TradingDay").Index).Value = Nothing Then
                        strSQL &= "NULL"
                    Else
                        strSQL &= Str(DateToYmd(GrdDetail.Rows(iRow).Cells(GrdDetail.Columns("TradingDay").Index).Value))
                    End If

                    strSQL &= ")"


                    upCommand.CommandText = strSQL
                    ' Cleared on each row so the command holds exactly one @LotNo at a time.
                    upCommand.Parameters.Clear()
                    upCommand.Parameters.AddWithValue("@LotNo", If(sLotNo, ""))
                    upCommand.ExecuteNonQuery()
                End If
            Next

            bRet = True

        Catch ex As Exception
            bRet = False
        End Try

        Return bRet

    End Function

    ''' <summary>
    ''' Updates or inserts the slip's SeikyuData row from the invoice number, invoice date, pay
    ''' limit, note and fixed flag; blank text and null pickers become NULL, and any exception
    ''' returns False.
    ''' </summary>
    Private Function SeikyuDataWrite() As Boolean
        '/* 処理概要 /*
        '請求書出力項目をデータにセットする
        '/* 引数 /*
        'なし
        '/* 戻り値 /*
        'Boolean : True=更新成功, False=更新失敗

        '/* 処理 /*
        Dim bRet As Boolean
        Dim strSQL As String
        Dim iTargetNo As Integer
        Dim bIsExistData As Boolean

        Dim upCommand As SQLiteCommand = dbCommon.objConnect.CreateCommand

        '戻り値初期化
        bRet = False
        bIsExistData = False

        iTargetNo = Integer.Parse(TxtDocNo.Text)

        Try
            '//データの存在チェック
            strSQL = " SELECT * FROM SeikyuData "
            strSQL &= " WHERE DenpyouNo = " & Str(iTargetNo)
            upCommand.CommandText = strSQL
            Dim reader As SQLiteDataReader = upCommand.ExecuteReader
            bIsExistData = reader.Read
            reader.Close()

            strSQL = ""
            If bIsExistData Then
                '//データ更新
                strSQL = " UPDATE SeikyuData SET "
                '//請求書No
                If Trim(TxtSeikyuNo.Text) <> "" Then
                    strSQL &= " SeikyuNo = @SeikyuNo,"
                    ' Stored trimmed; a box holding only spaces counts as empty and stores NULL.
                    upCommand.Parameters.AddWithValue("@SeikyuNo", Trim(TxtSeikyuNo.Text))
                Else
                    strSQL &= " SeikyuNo = NULL,"
                End If

                '//請求日
                If DtSeikyuDate.IsNull Then
                    strSQL &= " SeikyuDate = NULL,"
                Else
                    ' Dates are stored as yyyymmdd integers through DateToYmd.
                    strSQL &= " SeikyuDate = " &
                        Str(DateToYmd(DtSeikyuDate.Value)) & ","
                End If

                '//支払期限
                If DtPayLimit.IsNull Then
                    strSQL &= " PayLimit = NULL,"
                Else
                    strSQL &= " PayLimit = " &
                      Str(DateToYmd(DtPayLimit.Value)) & ","
                End If

                '//請求書備考
                If Trim(TxtSeikyuNote.Text) <> "" Then
                    strSQL &= " Note = @Note,"
                    upCommand.Parameters.AddWithValue("@Note", Trim(TxtSeikyuNote.Text))
                Else
                    strSQL &= " Note = NULL,"
                End If

                '//修正済みフラグ
                If CheckFixed.Checked Then
                    ' The note and every earlier item end with a comma, so this last item needs
                    ' none.
                    strSQL &= "FixedFlag = 1"
                Else
                    strSQL &= "FixedFlag = 0"
                End If

                strSQL &= " WHERE DenpyouNo = " & Str(iTargetNo)
            Else
                '//データ挿入

                strSQL = " INSERT INTO SeikyuData "
                strSQL &= " VALUES ( "
                '//伝票No
                strSQL &= Str(iTargetNo) & ","

                '//請求書No
                If Trim(TxtSeikyuNo.Text) <> "" Then
                    strSQL &= "@SeikyuNo,"
                    upCommand.Parameters.AddWithValue("@SeikyuNo", Trim(TxtSeikyuNo.Text))
                Else
                    strSQL &= "NULL,"
                End If

                '//請求日
                If DtSeikyuDate.IsNull Then
                    strSQL &= "NULL,"
                Else
                    strSQL &= Str(DateToYmd(DtSeikyuDate.Value)) & ","
                End If

                '//支払期限
                If DtPayLimit.IsNull Then
                    strSQL &= "NULL,"
                Else
                    strSQL &= Str(DateToYmd(DtPayLimit.Value)) & ","
                End If

                '//請求書備考
                If Trim(TxtSeikyuNote.Text) <> "" Then
                    strSQL &= "@Note,"
                    upCommand.Parameters.AddWithValue("@Note", Trim(TxtSeikyuNote.Text))
                Else
                    strSQL &= "NULL,"
                End If

                '//修正済みフラグ
                If CheckFixed.Checked = True Then
                    strSQL &= "1"
                Else
                    strSQL &= "0"
                End If

                strSQL &= ")"
            End If

            upCommand.CommandText = strSQL
            upCommand.ExecuteNonQuery()

            bRet = True

        Catch ex As Exception
            bRet = False
        End Try

        Return bRet

    End Function

    ''' <summary>
    ''' Updates or inserts the slip's NouhinData row from the delivery-note number and delivery
    ''' date; the note column is written as NULL on every save.
    ''' </summary>
    Private Function NouhinDataWrite() As Boolean
        '/* 処理概要 /*
        '納品書出力項目をデータにセットする
        '/* 引数 /*
        'なし
        '/* 戻り値 /*
        'Boolean : True=更新成功, False=更新失敗

        '/* 処理 /*
        Dim bRet As Boolean
        Dim strSQL As String
        Dim iTargetNo As Integer
        Dim bIsExistData As Boolean

        Dim upCommand As SQLiteCommand = dbCommon.objConnect.CreateCommand

        '戻り値初期化
        bRet = False
        bIsExistData = False

        iTargetNo = Integer.Parse(TxtDocNo.Text)

        Try
            '//データの存在チェック
            strSQL = " SELECT * FROM NouhinData "
            strSQL &= " WHERE DenpyouNo = " & Str(iTargetNo)
            upCommand.CommandText = strSQL
            Dim reader As SQLiteDataReader = upCommand.ExecuteReader
            bIsExistData = reader.Read
            reader.Close()

            strSQL = ""
            If bIsExistData Then
                '//データ更新
                strSQL = " UPDATE NouhinData SET "
                '//納品書No
                If Trim(TxtNouhinNo.Text) <> "" Then
                    strSQL &= " NouhinNo = @NouhinNo,"
                    upCommand.Parameters.AddWithValue("@NouhinNo", Trim(TxtNouhinNo.Text))
                Else
                    strSQL &= " NouhinNo = NULL,"
                End If


                '//納品日
                If DtNouhinDate.IsNull Then
                    strSQL &= " NouhinDate = NULL,"
                Else
                    strSQL &= " NouhinDate = " &
                        Str(DateToYmd(DtNouhinDate.Value)) & ","
                End If

                '//納品書備考
                strSQL &= " Note = NULL"

                strSQL &= " WHERE DenpyouNo = " & Str(iTargetNo)
            Else
                '//データ挿入

                strSQL = " INSERT INTO NouhinData "
                strSQL &= " VALUES ( "
                '//伝票No
                strSQL &= Str(iTargetNo) & ","

                '//納品書No
                If Trim(TxtNouhinNo.Text) <> "" Then
                    strSQL &= "@NouhinNo,"
                    upCommand.Parameters.AddWithValue("@NouhinNo", Trim(TxtNouhinNo.Text))
                Else
                    strSQL &= "NULL,"
                End If

                '//納品日
                If DtNouhinDate.IsNull Then
                    strSQL &= "NULL,"
                Else
                    strSQL &= Str(DateToYmd(DtNouhinDate.Value)) & ","
                End If

                '//納品書備考
                strSQL &= "NULL"

                strSQL &= ")"
            End If

            upCommand.CommandText = strSQL
            upCommand.ExecuteNonQuery()

            bRet = True

        Catch ex As Exception
            bRet = False
        End Try

        Return bRet

    End Function

    ''' <summary>
    ''' Keeps three TaxData rows per slip, one each for rate numbers 0, 1 and 2, holding that rate's
    ''' subtotal and tax from the totals boxes; each row is updated if present and inserted
    ''' otherwise, and any exception returns False.
    ''' </summary>
    Private Function TaxDataWrite() As Boolean
        '/* 処理概要 /*
        '消費税データへのセット
        '/* 引数 /*
        'なし
        '/* 戻り値 /*
        'Boolean : True=更新成功, False=更新失敗

        '/* 処理 /*
        Dim bRet As Boolean
        Dim strSQL As String
        Dim iTargetNo As Integer
        Dim bIsExistData As Boolean

        Dim upCommand As SQLiteCommand = dbCommon.objConnect.CreateCommand

        '戻り値初期化
        bRet = False
        bIsExistData = False

        iTargetNo = Integer.Parse(TxtDocNo.Text)

        Try
            '// 内税(0%)データ
            '//データの存在チェック
            strSQL = " SELECT * FROM TaxData "
            strSQL &= " WHERE DenpyouNo = " & Str(iTargetNo)
            ' Rate number 0 holds the untaxed subtotal, so its tax is written as 0 on both
            ' branches.
            strSQL &= " AND SalesTaxRateNo = 0"
            upCommand.CommandText = strSQL
            Dim reader As SQLiteDataReader = upCommand.ExecuteReader
            bIsExistData = reader.Read
            reader.Close()

            strSQL = ""
            If bIsExistData Then
                '//データ更新
                strSQL = " UPDATE TaxData SET "
                '//対象金額
                If Trim(TxtSub0.Text) <> "" Then
                    strSQL &= " SubTotalTax = " & CStr(Integer.Parse _
                        (TxtSub0.Text.Replace(",", ""))) & ","
                Else
                    strSQL &= " SubTotalTax = NULL,"
                End If

                '//消費税額
                strSQL &= " TaxTotalTax = 0 "

                strSQL &= " WHERE DenpyouNo = " & Str(iTargetNo)
                strSQL &= " AND SalesTaxRateNo = 0"
            Else
                '//データ挿入

                strSQL = " INSERT INTO TaxData "
                strSQL &= " VALUES ( "
                '//伝票No
                strSQL &= Str(iTargetNo) & ","

                '//課税No
                strSQL &= "0,"

                '//対象金額
                If Trim(TxtSub0.Text) <> "" Then
                    strSQL &= CStr(Integer.Parse _
                        (TxtSub0.Text.Replace(",", ""))) & ","
                Else
                    strSQL &= "NULL,"
                End If

                '//消費税額
                strSQL &= "0"

                strSQL &= ")"
            End If

            upCommand.CommandText = strSQL
            upCommand.ExecuteNonQuery()

            '// 内税(8%)データ
            '//データの存在チェック
            strSQL = " SELECT * FROM TaxData "
            strSQL &= " WHERE DenpyouNo = " & Str(iTargetNo)
            strSQL &= " AND SalesTaxRateNo = 1"
            upCommand.CommandText = strSQL
            ' A new reader for each check, each closed before the command's text is replaced for
            ' the write.
            Dim reader2 As SQLiteDataReader = upCommand.ExecuteReader
            bIsExistData = reader2.Read
            reader2.Close()

            strSQL = ""
            If bIsExistData Then
                '//データ更新
                strSQL = " UPDATE TaxData SET "
                '//課税No
                strSQL &= " SalesTaxRateNo = 1 ,"

                '//対象金額
                If Trim(TxtSub8.Text) <> "" Then
                    strSQL &= " SubTotalTax = " & CStr(Integer.Parse _
                        (TxtSub8.Text.Replace(",", ""))) & ","
                Else
                    strSQL &= " SubTotalTax = NULL,"
                End If

                '//消費税額
                If Trim(TxtTax8.Text) <> "" Then
                    strSQL &= " TaxTotalTax = " & CStr(Integer.Parse _
                        (TxtTax8.Text.Replace(",", "")))
                Else
                    strSQL &= " TaxTotalTax = NULL"
                End If

                strSQL &= " WHERE DenpyouNo = " & Str(iTargetNo)
                strSQL &= " AND SalesTaxRateNo = 1"
            Else
                '//データ挿入

                strSQL = " INSERT INTO TaxData "
                strSQL &= " VALUES ( "
                '//伝票No
                strSQL &= Str(iTargetNo) & ","

                '//課税No
                strSQL &= "1,"

                '//対象金額
                If Trim(TxtSub8.Text) <> "" Then
                    strSQL &= CStr(Integer.Parse _
                        (TxtSub8.Text.Replace(",", ""))) & ","
                Else
                    strSQL &= "NULL,"
                End If

                '//消費税額
                If Trim(TxtTax8.Text) <> "" Then
                    strSQL &= CStr(Integer.Parse _
                        (TxtTax8.Text.Replace(",", "")))
                Else
                    strSQL &= "NULL"
                End If

                strSQL &= ")"
            End If

            upCommand.CommandText = strSQL
            upCommand.ExecuteNonQuery()

            '// 内税(10%)データ
            '//データの存在チェック
            strSQL = " SELECT * FROM TaxData "
            strSQL &= " WHERE DenpyouNo = " & Str(iTargetNo)
            strSQL &= " AND SalesTaxRateNo = 2"
            upCommand.CommandText = strSQL
            Dim reader3 As SQLiteDataReader = upCommand.ExecuteReader
            bIsExistData = reader3.Read
            reader3.Close()

            strSQL = ""
            If bIsExistData Then
                '//データ更新
                strSQL = " UPDATE TaxData SET "
                '//課税No
                strSQL &= " SalesTaxRateNo = 2 ,"

                '//対象金額
                If Trim(TxtSub10.Text) <> "" Then
                    strSQL &= " SubTotalTax = " & CStr(Integer.Parse _
                        (TxtSub10.Text.Replace(",", ""))) & ","
                Else
                    strSQL &= " SubTotalTax = NULL,"
                End If

                '//消費税額
                If Trim(TxtTax10.Text) <> "" Then
                    strSQL &= " TaxTotalTax = " & CStr(Integer.Parse _
                        (TxtTax10.Text.Replace(",", "")))
                Else
                    strSQL &= " TaxTotalTax = NULL"
                End If

                strSQL &= " WHERE DenpyouNo = " & Str(iTargetNo)
                strSQL &= " AND SalesTaxRateNo = 2"
            Else
                '//データ挿入

                strSQL = " INSERT INTO TaxData "
                strSQL &= " VALUES ( "
                '//伝票No
                strSQL &= Str(iTargetNo) & ","

                '//課税No
                strSQL &= "2,"

                '//対象金額
                If Trim(TxtSub10.Text) <> "" Then
                    strSQL &= CStr(Integer.Parse _
                        (TxtSub10.Text.Replace(",", ""))) & ","
                Else
                    strSQL &= "NULL,"
                End If

                '//消費税額
                If Trim(TxtTax10.Text) <> "" Then
                    strSQL &= CStr(Integer.Parse _
                        (TxtTax10.Text.Replace(",", "")))
                Else
                    strSQL &= "NULL"
                End If

                strSQL &= ")"
            End If

            upCommand.CommandText = strSQL
            upCommand.ExecuteNonQuery()

            bRet = True

        Catch ex As Exception
            bRet = False
        End Try

        Return bRet

    End Function

    ''' <summary>
    ''' Splits a yyyymmdd integer into year, month and day; division by 100 or 10000 gives a
    ''' fraction and CInt rounds, which still gives the right parts because the leftover fractions
    ''' stay below one half: a remainder of 1231 gives 12.31 → month 12 and day 31. Zero or negative
    ''' input returns the default Date value.
    ''' </summary>
    Private Function YmdToDate(ByVal iYmd As Integer) As Date
        Dim retDate As Date

        If iYmd > 0 Then
            Dim iYear As Integer = CInt(iYmd / 10000)
            Dim iMonth As Integer = CInt((iYmd - (iYear * 10000)) / 100)
            Dim iDay As Integer = iYmd - (iYear * 10000) - (iMonth * 100)
            retDate = DateValue(Str(iYear) & "/" & Str(iMonth) & "/" & Str(iDay))
        End If

        Return retDate

    End Function

    Private Function DateToYmd(ByVal dDate As Date) As Integer
        ' Inverse of YmdToDate: year × 10000 + month × 100 + day, so month 3 day 7 contributes
        ' 307.
        Return dDate.Year * 10000 + dDate.Month * 100 + dDate.Day
    End Function

    ''' <summary>
    ''' Builds a new combo cell listing a blank entry followed by the given product's lots and
    ''' returns it through CmbCell; it returns True in every case.
    ''' </summary>
    Private Function CreateGridLotCmb(ByVal ProdCode As Integer, ByRef CmbCell As DataGridViewComboBoxCell) As Boolean
        Dim LotCmbCell As DataGridViewComboBoxCell
        LotCmbCell = New DataGridViewComboBoxCell

        Dim strSQL As String
        Dim selectCommand As SQLiteCommand
        Dim reader As SQLiteDataReader
        Dim LotTable As New DataTable("LotTable")
        LotTable.Columns.Add("LotName", GetType(String))


        'データの取得
        strSQL = ""
        strSQL &= "SELECT IFNULL(LotNo, '') AS LotNo"
        strSQL &= "  FROM LotMaster"
        strSQL &= " WHERE ProductNo = " & Str(ProdCode)
        selectCommand = dbCommon.objConnect.CreateCommand
        selectCommand.CommandText = strSQL
        reader = selectCommand.ExecuteReader

        '//空行をセット
        LotTable.Rows.Add("")

        Do While reader.Read
            ' Lot numbers are already turned from NULL into "" by the query.
            Dim LotName As String = reader("LotNo")
            LotTable.Rows.Add(LotName)
        Loop

        reader.Close()

        '//ComboBox列にデータをセットする
        LotCmbCell.DataSource = LotTable
        LotCmbCell.ValueMember = "LotName"
        LotCmbCell.DisplayMember = "LotName"

        ' The drop-down button is drawn only on the current cell.
        LotCmbCell.DisplayStyleForCurrentCellOnly = True

        CmbCell = LotCmbCell

        Return True

    End Function

    ''' <summary>
    ''' Sets Price to quantity × unit price, e.g. 3 × 1,200 = 3,600. If only one value is filled in,
    ''' the other counts as 0; if neither is filled in, Price is left as it was.
    ''' </summary>
    Private Sub CalcPrice(ByVal iRow As Integer)
        Dim lQuantity As Long = 0
        Dim lUnitPrice As Long = 0
        Dim lPrice As Long
        Dim IsEmpty As Boolean = True

        If GrdDetail.Rows(iRow).Cells(GrdDetail.Columns("Quantity").Index).Value IsNot Nothing _
            AndAlso GrdDetail.Rows(iRow).Cells(GrdDetail.Columns("Quantity").Index).Value.ToString _
            <> "" Then
            lQuantity = GrdDetail.Rows(iRow).Cells(GrdDetail.Columns("Quantity").Index).Value
            IsEmpty = False
        End If

        If GrdDetail.Rows(iRow).Cells(GrdDetail.
            Columns("UnitPrice").Index).Value IsNot Nothing _
            AndAlso GrdDetail.Rows(iRow).Cells(GrdDetail.Columns("UnitPrice").Index).Value.ToString <> "" Then
            lUnitPrice = GrdDetail.Rows(iRow).Cells(GrdDetail.Columns("UnitPrice").Index).Value
            IsEmpty = False
        End If

        If IsEmpty = False Then
            ' An overflow in the multiplication sets Price to 0.
            Try
                lPrice = lQuantity * lUnitPrice
            Catch ex As Exception
                lPrice = 0
            End Try
            GrdDetail.Rows(iRow).Cells(GrdDetail.Columns("Price").Index).Value = lPrice
        End If

    End Sub

    ''' <summary>
    ''' Sums each row's Price into the subtotal for its tax-rate number (0, 1 or 2); rows with any
    ''' other rate or no price are left out. It then computes tax for rates 1 and 2 from their
    ''' percentages in ds and writes every total box.
    ''' </summary>
    Private Sub CalcTotal()
        Dim lSubTotal As Long = 0
        Dim lSub0 As Long = 0
        Dim lSub8 As Long = 0
        Dim lSub10 As Long = 0
        Dim lTaxTotal As Long = 0
        Dim lTax8 As Long = 0
        Dim lTax10 As Long = 0
        Dim lTotal As Long = 0
        Dim lPrice As Long
        Dim intTax8 As Integer
        Dim intTax10 As Integer


        For iRow As Integer = 0 To GrdDetail.Rows.Count - 1
            lPrice = 0
            ' The grid's empty new row has no price and is skipped.
            If GrdDetail("Price", iRow).Value IsNot Nothing _
                AndAlso GrdDetail("Price", iRow).Value.ToString <> "" Then
                lPrice = GrdDetail("Price", iRow).Value
                Select Case GrdDetail("SalesTaxRate", iRow).Value
                    Case 0
                        lSub0 = lSub0 + lPrice
                    Case 1
                        lSub8 = lSub8 + lPrice
                    Case 2
                        lSub10 = lSub10 + lPrice
                End Select
            End If
        Next

        lSubTotal = lSub0 + lSub8 + lSub10 '小計合計

        '消費税
        Dim records() As DataRow = ds.Tables("SalesTaxRateMaster").Select("SalesTaxRateNo = 1")
        For i As Integer = 0 To records.Length - 1
            intTax8 = records(i)(1)
        Next

        Dim records2() As DataRow = ds.Tables("SalesTaxRateMaster").Select("SalesTaxRateNo = 2")
        For j As Integer = 0 To records2.Length - 1
            intTax10 = records2(j)(1)
        Next

        ' Fix truncates toward zero, e.g. 12,345 × 8 × 0.01 = 987.6 gives 987.
        lTax8 = Fix(lSub8 * intTax8 * 0.01) '消費税額計(8%)
        lTax10 = Fix(lSub10 * intTax10 * 0.01) '消費税額計(10%)

        lTaxTotal = lTax8 + lTax10 '消費税額合計
        ' The rate-0 subtotal is part of the subtotal and the total but carries no tax.
        lTotal = lSubTotal + lTaxTotal '合計

        TxtSub0.Text = Format(lSub0, "#,0")
        TxtSub8.Text = Format(lSub8, "#,0")
        TxtSub10.Text = Format(lSub10, "#,0")
        TxtSubTotal.Text = Format(lSubTotal, "#,0")
        TxtTax8.Text = Format(lTax8, "#,0")
        TxtTax10.Text = Format(lTax10, "#,0")
        TxtTaxTotal.Text = Format(lTaxTotal, "#,0")
        TxtTotal.Text = Format(lTotal, "#,0")


    End Sub

    ''' <summary>
    ''' Rebuilds gProdTable from ProductMaster with a leading blank row (code 0) and returns a
    ''' product combo column bound to it; the value is the product number and the text is the name.
    ''' It returns True in every case.
    ''' </summary>
    Private Function GetProdCmbCol(ByRef ProdCmbCol As DataGridViewComboBoxColumn) As Boolean
        Dim rProdCmbCol As DataGridViewComboBoxColumn
        rProdCmbCol = New DataGridViewComboBoxColumn
        gProdTable = New DataTable("ProdTable")
        gProdTable.Columns.Add("ProdCode", GetType(Integer))
        gProdTable.Columns.Add("ProdName", GetType(String))
        gProdTable.Columns.Add("SalesTaxRateNo", GetType(Long))

        Dim strSQL As String = ""
        strSQL &= "SELECT ProductNo,"
        strSQL &= "       IFNULL(ProductName, '') AS ProductName,"
        ' A NULL rate number becomes -1, which the product-change handler reads as "use the
        ' company default".
        strSQL &= "       IFNULL(SalesTaxRateNo, -1) AS SalesTaxRateNo"
        strSQL &= "  FROM ProductMaster"
        strSQL &= " ORDER BY ProductNo"
        Dim selectCommand As SQLiteCommand
        selectCommand = dbCommon.objConnect.CreateCommand
        selectCommand.CommandText = strSQL
        Dim reader As SQLiteDataReader
        reader = selectCommand.ExecuteReader

        '//空行をセット
        gProdTable.Rows.Add(0, "")

        Do While reader.Read
            Dim ProdCode As Integer = reader("ProductNo")
            Dim ProdName As String = reader("ProductName")
            Dim STRNo As Integer = reader("SalesTaxRateNo")
            gProdTable.Rows.Add(ProdCode, ProdName, STRNo)
        Loop

        reader.Close()

        '//comboBox列にデータをセットする
        rProdCmbCol.DataSource = gProdTable
        rProdCmbCol.ValueMember = "ProdCode"
        rProdCmbCol.DisplayMember = "ProdName"
        ' The name "ProdName" is what every Columns("ProdName") lookup in this class finds.
        rProdCmbCol.Name = "ProdName"
        rProdCmbCol.DisplayStyleForCurrentCellOnly = True

        GetProdCmbCol = True

        ProdCmbCol = rProdCmbCol

    End Function
    ''' <summary>
    ''' Returns an empty lot combo column named "Lot"; rows receive real lot lists as replacement
    ''' cells.
    ''' </summary>
    Private Function GetLotCmbCol(ByRef LotCmbCol As DataGridViewComboBoxColumn,
        Optional ByVal iProdCode As Integer = -1) As Boolean
        Dim rLotCmbCol As DataGridViewComboBoxColumn
        rLotCmbCol = New DataGridViewComboBoxColumn
        Dim LotTable As New DataTable("LotTable")
        LotTable.Columns.Add("LotName", GetType(String))

        rLotCmbCol.DataSource = LotTable
        rLotCmbCol.ValueMember = "LotName"
        rLotCmbCol.DisplayMember = "LotName"
        rLotCmbCol.Name = "Lot"
        rLotCmbCol.DisplayStyleForCurrentCellOnly = True

        GetLotCmbCol = True

        LotCmbCol = rLotCmbCol

    End Function

    ''' <summary>
    ''' Like CreateGridLotCmb, but a negative product code drops the WHERE clause and lists the lots
    ''' of all products.
    ''' </summary>
    Private Function GetLotCmbCell(ByRef LotCmbCell As DataGridViewComboBoxCell,
        Optional ByVal iProdCode As Integer = -1) As Boolean

        Dim rLotCmbCell As DataGridViewComboBoxCell
        rLotCmbCell = New DataGridViewComboBoxCell

        Dim strSQL As String
        Dim selectCommand As SQLiteCommand
        Dim reader As SQLiteDataReader
        Dim LotTable As New DataTable("LotTable")
        LotTable.Columns.Add("LotName", GetType(String))


        'データの取得
        strSQL = ""
        strSQL &= "SELECT IFNULL(LotNo, '') AS LotNo"
        strSQL &= "  FROM LotMaster"
        If iProdCode >= 0 Then
            strSQL &= "  WHERE ProductNo = " & Str(iProdCode)
        End If
        selectCommand = dbCommon.objConnect.CreateCommand
        selectCommand.CommandText = strSQL
        reader = selectCommand.ExecuteReader

        '//空行をセット
        LotTable.Rows.Add("")

        Do While reader.Read
            Dim LotName As String = reader("LotNo")
            LotTable.Rows.Add(LotName)
        Loop

        reader.Close()

        '//ComboBox列にデータをセットする
        rLotCmbCell.DataSource = LotTable
        rLotCmbCell.ValueMember = "LotName"
        rLotCmbCell.DisplayMember = "LotName"

        rLotCmbCell.DisplayStyleForCurrentCellOnly = True

        GetLotCmbCell = True

        LotCmbCell = rLotCmbCell

    End Function

    ''' <summary>
    ''' Binds the tax combo column to the SalesTaxRateMaster table in ds, so GetSalesTaxRateMaster
    ''' must have run first; the cell value is the rate number and the shown text is the rate.
    ''' </summary>
    Private Function GetSTRCmbCol(ByRef STRCmbCol As DataGridViewComboBoxColumn) As Boolean
        Dim rSTRCmbCol As DataGridViewComboBoxColumn
        rSTRCmbCol = New DataGridViewComboBoxColumn

        rSTRCmbCol.DataSource = ds.Tables("SalesTaxRateMaster")
        rSTRCmbCol.ValueMember = "SalesTaxRateNo"
        rSTRCmbCol.DisplayMember = "SalesTaxRate"
        rSTRCmbCol.Name = "SalesTaxRate"
        rSTRCmbCol.DisplayStyleForCurrentCellOnly = True

        GetSTRCmbCol = True

        STRCmbCol = rSTRCmbCol

    End Function

    ''' <summary>
    ''' Enter moves focus to the next control (Shift+Enter to the previous one), but not while the
    ''' grid is active, so the grid's own Enter handling is left alone; Escape closes the form.
    ''' </summary>
    Private Sub DataDetail_KeyDown(sender As Object, e As KeyEventArgs) _
        Handles Me.KeyDown

    '/* プロシージャの説明 /*
    'フォームのキーを押した時のキー情報の取得

        Select Case e.KeyCode
            Case Keys.Enter
                Dim bIsDgv As Boolean = False

                If TypeOf ActiveControl Is DataGridViewEx Then
                    bIsDgv = True
                End If

                If bIsDgv = False Then
                    Dim dir As Boolean = Not (e.Modifiers = Keys.Shift)
                    SelectNextControl(ActiveControl, dir, True, True, True)
                End If

            Case Keys.Escape
                BtnBack_Click(sender, e)
        End Select
    End Sub

    Private Sub TxtDocNo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtDocNo.KeyPress
        'テキストボックス入力制限(0～9のみ)
        If (e.KeyChar < "0"c Or e.KeyChar > "9"c) And CStr(e.KeyChar) <> vbBack Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Keeps only digits, Backspace and commas in the subtotal boxes; the separators are stripped
    ''' again before saving.
    ''' </summary>
    Private Sub TxtSubTotal_KeyPress(sender As Object, e As KeyPressEventArgs) _
        Handles TxtSubTotal.KeyPress, TxtSub0.KeyPress, TxtSub8.KeyPress, TxtSub10.KeyPress
        'テキストボックス入力制限(0～9,カンマのみ)
        If (e.KeyChar < "0"c Or e.KeyChar > "9"c) And
            CStr(e.KeyChar) <> vbBack And CStr(e.KeyChar) <> "," Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Same character filter for the tax boxes.
    ''' </summary>
    Private Sub TxtTax_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtTaxTotal.KeyPress,
        TxtTax8.KeyPress, TxtTax10.KeyPress
        'テキストボックス入力制限(0～9,カンマのみ)
        If (e.KeyChar < "0"c Or e.KeyChar > "9"c) And
            CStr(e.KeyChar) <> vbBack And CStr(e.KeyChar) <> "," Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Same character filter for the total box.
    ''' </summary>
    Private Sub TxtTotal_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtTotal.KeyPress
        'テキストボックス入力制限(0～9,カンマのみ)
        If (e.KeyChar < "0"c Or e.KeyChar > "9"c) And
            CStr(e.KeyChar) <> vbBack And CStr(e.KeyChar) <> "," Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Gives the row a new lot list for the chosen product; CellEnter is detached while the cell is
    ''' replaced, so any CellEnter raised then neither updates the guide text nor sets gbGridEnter.
    ''' </summary>
    Private Sub LotComboRemake(ByVal iProdCode As Integer, ByVal iRow As Integer)
        Dim cb As New DataGridViewComboBoxCell

        RemoveHandler GrdDetail.CellEnter, AddressOf GrdDetail_CellEnter
        If CreateGridLotCmb(iProdCode, cb) Then
            Me.GrdDetail("Lot", iRow) = cb
        End If
        AddHandler GrdDetail.CellEnter, AddressOf GrdDetail_CellEnter
    End Sub

    Private Sub TxtDocNo_Leave(sender As Object, e As EventArgs) Handles TxtDocNo.Leave
        If TxtDocNo.Text <> "" Then
            ' Pads to five digits when leaving the box, e.g. "12" becomes "00012".
            TxtDocNo.Text = String.Format("{0:00000}", CLng(TxtDocNo.Text))
        End If
    End Sub

    Private Sub TxtSubTotal_Leave(sender As Object, e As EventArgs) _
        Handles TxtSubTotal.Leave, TxtSub0.Leave, TxtSub8.Leave, TxtSub10.Leave
        If TypeOf sender Is TextBox Then
            If DirectCast(sender, TextBox).Text <> "" Then
                ' Adds thousands separators when leaving the box, e.g. "1234567" becomes
                ' "1,234,567".
                DirectCast(sender, TextBox).Text = String.Format("{0:#,0}", CLng(DirectCast(sender, TextBox).Text))
            End If
        End If
    End Sub

    Private Sub TxtTax_Leave(sender As Object, e As EventArgs) _
        Handles TxtTaxTotal.Leave, TxtTax8.Leave, TxtTax10.Leave
        If TypeOf sender Is TextBox Then
            If DirectCast(sender, TextBox).Text <> "" Then
                DirectCast(sender, TextBox).Text = String.Format("{0:#,0}", CLng(DirectCast(sender, TextBox).Text))
            End If
        End If
    End Sub

    Private Sub TxtTotal_Leave(sender As Object, e As EventArgs) Handles TxtTotal.Leave
        If TxtTotal.Text <> "" Then
            TxtTotal.Text = String.Format("{0:#,0}", CLng(TxtTotal.Text))
        End If
    End Sub

    ''' <summary>
    ''' Runs the five table writes inside one transaction on the shared connection and commits only
    ''' if every write returns True; the first False rolls back everything written so far and is
    ''' returned.
    ''' </summary>
    Private Function DataUpdate() As Boolean
        '/* 処理概要 /*
        '更新ボタンクリック(データの新規挿入or更新)

        Dim bRet As Boolean
        Dim sTran As SQLiteTransaction = Nothing

        bRet = False

        sTran = dbCommon.objConnect.BeginTransaction

        bRet = DenpyouDataWrite()
        If bRet = False Then
            sTran.Rollback()
            Return bRet
        End If

        bRet = MeisaiDataWrite()
        If bRet = False Then
            sTran.Rollback()
            Return bRet
        End If

        bRet = SeikyuDataWrite()
        If bRet = False Then
            sTran.Rollback()
            Return bRet
        End If

        bRet = NouhinDataWrite()
        If bRet = False Then
            sTran.Rollback()
            Return bRet
        End If

        bRet = TaxDataWrite()
        If bRet = False Then
            sTran.Rollback()
            Return bRet
        End If

        sTran.Commit()
        Return bRet

    End Function

    ''' <summary>
    ''' Validates, saves and reports the result; after a successful save the form reloads the slip
    ''' under its number, which also locks the number box.
    ''' </summary>
    Private Sub BtnUpd_Click(sender As Object, e As EventArgs) _
        Handles BtnUpd.Click

        '/* 処理概要 /*
        '更新ボタンクリック(データの新規挿入or更新)
        Dim iChkRet As Integer
        Dim msgText As String
        Dim msgTitle As String
        Dim bRet As Boolean

        'データのチェック
        iChkRet = UpdateCheck()

        If iChkRet < 0 Then
            msgText = ""
            msgTitle = ""

            ' The codes come from UpdateCheck: -1 no valid number, -2 number already used by
            ' another slip, -3 no customer selected.
            Select Case iChkRet
                Case -1
                    msgText = "伝票Noが未登録です。"
                    msgTitle = "伝票Noエラー"
                Case -2
                    msgText = "既に使用されている伝票Noです。"
                    msgTitle = "伝票Noエラー"
                Case -3
                    msgText = "取引先を選択してください。"
                    msgTitle = "取引先エラー"
            End Select

            MessageBox.Show(msgText, msgTitle,
                MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' Focus returns to the number box for each error code, including the customer error.
            TxtDocNo.Focus()

            Exit Sub
        End If

        '//データのアップデート
        bRet = DataUpdate()

        If bRet Then
            MessageBox.Show("更新しました。", "更新完了",
                MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            MessageBox.Show("更新に失敗しました。", "更新失敗",
                MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

        If bRet Then
            giDenpyoNo = Integer.Parse(TxtDocNo.Text)
            DetailDisp(giDenpyoNo)
        End If
    End Sub

    ''' <summary>
    ''' Returns 0 when the input can be saved, or the first error code found: -1 when the number box
    ''' is not numeric, -2 when a new slip's number already exists, -3 when no combo item is
    ''' selected.
    ''' </summary>
    Private Function UpdateCheck() As Integer
        Dim iRetCheck As Integer = 0

        '//伝票Noのチェック
        Dim iNo As Integer
        If Not IsNumeric(TxtDocNo.Text) Then
            iRetCheck = -1
        Else
            iNo = Integer.Parse(TxtDocNo.Text)
        End If
        If iRetCheck >= 0 Then
            ' The duplicate test applies only to new slips; an existing slip's number is locked
            ' and belongs to its own row.
            If giDenpyoNo <= 0 AndAlso dbCommon.IsExistNo(DENPYOU_DATA, iNo) Then
                iRetCheck = -2
            End If
        End If

        '//取引先の選択をチェック
        If iRetCheck >= 0 Then
            ' Index 0 is the blank item and passes; only having no selection at all fails.
            If CmbCustomerName.SelectedIndex < 0 Then
                iRetCheck = -3
            End If
        End If

        Return iRetCheck

    End Function

    ''' <summary>
    ''' Walks the slip numbers in ascending order from 1 and returns the first gap, e.g. 1, 2, 4
    ''' gives 3 and 1, 2, 3 gives 4; a result above 99999, which the five-digit format cannot show,
    ''' becomes 0.
    ''' </summary>
    Private Function GetBlankDocNo() As Integer
        Dim iRet As Integer = 1

        Dim strSQL As String = ""
        strSQL &= "SELECT DenpyouNo"
        strSQL &= "  FROM DenpyouData"
        strSQL &= " ORDER BY DenpyouNo"
        Dim selectCommand As SQLiteCommand
        selectCommand = dbCommon.objConnect.CreateCommand
        selectCommand.CommandText = strSQL
        Dim reader As SQLiteDataReader
        reader = selectCommand.ExecuteReader
        Dim iNo As Integer
        Do While reader.Read
            iNo = reader("DenpyouNo")
            If iRet <> iNo Then
                Exit Do
            End If
            iRet += 1
        Loop

        reader.Close()

        If iRet > 99999 Then
            iRet = 0
        End If

        Return iRet

    End Function

    ''' <summary>
    ''' True when a DenpyouData row with this number exists.
    ''' </summary>
    Private Function IsExistDocNo(ByVal iDocNo As Integer) As Boolean
        Dim bRet As Boolean = False

        Dim strSQL As String = ""
        strSQL &= "SELECT DenpyouNo"
        strSQL &= "  FROM DenpyouData"
        strSQL &= " WHERE DenpyouNo = " & Str(iDocNo)
        Dim selectCommand As SQLiteCommand
        selectCommand = dbCommon.objConnect.CreateCommand
        selectCommand.CommandText = strSQL
        Dim reader As SQLiteDataReader
        reader = selectCommand.ExecuteReader
        Do While reader.Read
            bRet = True
        Loop

        reader.Close()

        Return bRet

    End Function

    '取引日
    Private Sub GrdDetail_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles GrdDetail.CellEnter
        ' Shows the guide text for the grid and the entered column, and marks that a cell was just
        ' entered for CellClick.
        Dim iIndex As Integer
        Dim sMsg As String
        Dim ctrl As Control

        '/* Enter
        iIndex = e.ColumnIndex

        ctrl = sender
        sMsg = GuideCtrl.GetGuideText(
            Me, ctrl.TabIndex, iIndex)
        SGuideLabel.Text = sMsg

        gbGridEnter = True
    End Sub

    ''' <summary>
    ''' Removes the combo handler once editing ends, then recalculates: a quantity edit recomputes
    ''' the row's price and the totals, and a price edit recomputes only the totals.
    ''' </summary>
    Private Sub GrdDetail_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) _
        Handles GrdDetail.CellEndEdit

        Dim iCol As Integer
        Dim iRow As Integer

        iCol = e.ColumnIndex
        iRow = e.RowIndex

        If DataGridViewComboBox IsNot Nothing Then
            RemoveHandler DataGridViewComboBox.SelectedIndexChanged,
                AddressOf GrdDetailComboBox_SelectedIndexChanged
            DataGridViewComboBox = Nothing
        End If

        If iCol = GrdDetail.Columns("Quantity").Index Then
            '数量
            Call CalcPrice(iRow)
            Call CalcTotal()
        End If

        If iCol = GrdDetail.Columns("Price").Index Then
            '金額
            Call CalcTotal()
        End If

    End Sub

    ''' <summary>
    ''' Reformats typed quantity, unit price and price as "#,0" text, with unparseable input
    ''' becoming 0; setting ParsingApplied keeps this formatted value as the cell value.
    ''' </summary>
    Private Sub GrdDetail_CellParsing(sender As Object, e As DataGridViewCellParsingEventArgs) _
        Handles GrdDetail.CellParsing
        '/* 処理概要 /*
        '1)編集対象セルの処理
        '2)編集終了イベント
        '  貼付イベントも同じ対応

        Dim dgv As DataGridView = DirectCast(sender, DataGridView)
        If dgv.CurrentCell.OwningColumn.Name = "Quantity" Or
            dgv.CurrentCell.OwningColumn.Name = "UnitPrice" Or
            dgv.CurrentCell.OwningColumn.Name = "Price" Then
            '数量、単価、金額

            If e.Value.ToString() <> "" Then
                Try
                    e.Value = String.Format("{0:#,0}", CLng(e.Value))
                Catch ex As Exception
                    e.Value = 0
                End Try
            End If


            e.ParsingApplied = True
        End If

    End Sub

    '編集コントロール作成時のイベント
    Private Sub GrdDetail_EditingControlShowing(sender As Object,
                                                e As DataGridViewEditingControlShowingEventArgs) _
                                        Handles GrdDetail.EditingControlShowing
        '/* 処理概要 /*
        '編集対象セルのコントロールイベント(コンボボックス追加ハンドル)の処理

        If TypeOf e.Control Is DataGridViewComboBoxEditingControl Then
            ' Only the product, lot and tax columns get the selection handler; CellEndEdit removes
            ' it again.
            Dim dgv As DataGridView = DirectCast(sender, DataGridView)
            If dgv.CurrentCell.OwningColumn.Name = "ProdName" Or
                dgv.CurrentCell.OwningColumn.Name = "Lot" Or
                dgv.CurrentCell.OwningColumn.Name = "SalesTaxRate" Then

                DataGridViewComboBox = DirectCast(e.Control,
                                        DataGridViewComboBoxEditingControl)
                AddHandler DataGridViewComboBox.SelectedIndexChanged,
                    AddressOf GrdDetailComboBox_SelectedIndexChanged

            End If
        End If

        If TypeOf e.Control Is DataGridViewTextBoxEditingControl Then
            Dim dgv As DataGridView = DirectCast(sender, DataGridView)
            Dim dgv_EditCtrl As DataGridViewTextBoxEditingControl = DirectCast(e.Control,
                                                            DataGridViewTextBoxEditingControl)

            ' The text editing control is shared between columns, so the filter is removed first
            ' and added back only for the numeric and date columns, never attaching it twice.
            RemoveHandler dgv_EditCtrl.KeyPress, AddressOf dataGridViewTextBox_KeyPress

            If dgv.CurrentCell.OwningColumn.Name = "TradingDay" Or
                dgv.CurrentCell.OwningColumn.Name = "Quantity" Or
                dgv.CurrentCell.OwningColumn.Name = "UnitPrice" Or
                dgv.CurrentCell.OwningColumn.Name = "Price" Then
                '取引日、数量、単価、金額
                AddHandler dgv_EditCtrl.KeyPress,
                    AddressOf dataGridViewTextBox_KeyPress
            End If
        End If
    End Sub

    ''' <summary>
    ''' Reacts to a combo selection in the current cell. A product change rebuilds the lot list,
    ''' clears the lot, takes the product's price and picks the product's tax rate or the company
    ''' default. A lot change takes the lot's price (or the product price for a blank lot). A tax
    ''' change stores the new rate at once. Each then recalculates the row and the totals.
    ''' </summary>
    Private Sub GrdDetailComboBox_SelectedIndexChanged(sender As Object, e As EventArgs)

        Dim cb As DataGridViewComboBoxEditingControl =
            DirectCast(sender, DataGridViewComboBoxEditingControl)
        Dim iRow As Integer
        Dim iCol As Integer
        Dim iProdCode As Integer
        Dim sLot As String
        Dim iStr As Integer
        Dim lunitPrice As Long
        Dim iSR As Long

        iRow = GrdDetail.CurrentCell.RowIndex
        iCol = GrdDetail.CurrentCell.ColumnIndex

        If iCol = GrdDetail.Columns("ProdName").Index Then
            '商品名変更
            iProdCode = CInt(cb.SelectedValue)

            Call LotComboRemake(iProdCode, iRow)

            sLot = ""
            GrdDetail.Rows(iRow).Cells(GrdDetail.Columns("Lot").Index).Value = ""
            lunitPrice = GetUnitPrice(iProdCode, sLot)

            ' Blank lot, so this is the ProductMaster price (0 for the blank product).
            GrdDetail.Rows(iRow).Cells(GrdDetail.Columns("UnitPrice").Index).Value = lunitPrice

            ' Product code 0 is the blank entry and takes the company default rate.
            If iProdCode <> 0 Then
                Dim records() As DataRow = gProdTable.Select("ProdCode = " & iProdCode)
                For i As Integer = 0 To records.Length - 1
                    iSR = records(i)(2)
                Next

                ' A product not found in gProdTable leaves iSR at 0, which is written as rate 0.
                If iSR <> -1 Then
                    GrdDetail.Rows(iRow).Cells(GrdDetail.Columns("SalesTaxRate").Index).Value = iSR
                Else
                    GrdDetail.Rows(iRow).Cells(GrdDetail.Columns("SalesTaxRate").Index).Value = giCompTaxNo
                End If
            Else
                GrdDetail.Rows(iRow).Cells(GrdDetail.Columns("SalesTaxRate").Index).Value = giCompTaxNo
            End If
            Call CalcPrice(iRow)
            Call CalcTotal()
        End If

        '//ロット№変更
        If iCol = GrdDetail.Columns("Lot").Index Then
            ' An unset product cell converts to 0.
            iProdCode = GrdDetail.Rows(iRow).Cells(GrdDetail.Columns("ProdName").Index).Value
            sLot = cb.Text

            lunitPrice = GetUnitPrice(iProdCode, sLot)

            GrdDetail.Rows(iRow).Cells(GrdDetail.Columns("UnitPrice").Index).Value = lunitPrice

            Call CalcPrice(iRow)
            Call CalcTotal()
        End If

        '//課税チェック列変更
        If iCol = GrdDetail.Columns("SalesTaxRate").Index Then
            ' The cell is written right away instead of at commit, so CalcTotal already sees the
            ' new rate.
            iStr = cb.SelectedValue
            GrdDetail.Rows(iRow).Cells(GrdDetail.
                Columns("SalesTaxRate").Index).Value = iStr
            Call CalcPrice(iRow)
            Call CalcTotal()
        End If
    End Sub


    Private Sub dataGridViewTextBox_KeyPress(sender As Object, e As KeyPressEventArgs)
        'テキストボックス入力制限(0～9,カンマのみ)
        If (e.KeyChar < "0"c Or e.KeyChar > "9"c) And
            CStr(e.KeyChar) <> vbBack And CStr(e.KeyChar) <> "," Then
            ' Drops any key other than digits, Backspace and commas in the numeric grid cells.
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' A click in a product or lot cell that was just entered sends F4, which opens its drop-down;
    ''' later clicks in the same cell do not, because the flag is cleared below.
    ''' </summary>
    Private Sub GrdDetail_CellClick(sender As Object, e As DataGridViewCellEventArgs) _
        Handles GrdDetail.CellClick
        Dim iCol As Integer
        Dim iRow As Integer

        iCol = e.ColumnIndex
        iRow = e.RowIndex

        If gbGridEnter Then
            If iCol = GrdDetail.Columns("ProdName").Index Or
                iCol = GrdDetail.Columns("Lot").Index Then
                SendKeys.SendWait("{F4}")
            End If
        End If

        gbGridEnter = False

    End Sub

    ''' <summary>
    ''' Asks before a user deletes a row, with No as the default button; anything but Yes cancels
    ''' the deletion.
    ''' </summary>
    Private Sub GrdDetail_UserDeletingRow(sender As Object,
                                          e As System.Windows.Forms.DataGridViewRowCancelEventArgs) _
                                            Handles GrdDetail.UserDeletingRow
        '行の削除前
        If MessageBox.Show("選択している行を削除しますか？",
            "行の削除", MessageBoxButtons.YesNo,
            MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = vbYes Then
        Else
            e.Cancel = True
        End If

    End Sub
    ' Grid
    Private Sub Control_Enter(sender As Object, e As EventArgs) _
        Handles TxtDocNo.Enter,
        CmbCustomerName.Enter, TxtTitle.Enter, TxtSubTotal.Enter, TxtTaxTotal.Enter,
            TxtTotal.Enter, TxtSeikyuNo.Enter, TxtSeikyuNote.Enter, TxtNouhinNo.Enter,
         CheckFixed.Enter, DtPayLimit.Enter,
            DtSeikyuDate.Enter, DtNouhinDate.Enter,
            TxtSub0.Enter, TxtSub8.Enter, TxtSub10.Enter, TxtTax8.Enter, TxtTax10.Enter,
            BtnUpd.Enter, BtnBack.Enter, GrdDetail.Enter
        '/* プロシージャの説明 /*
        'コントロールが選択された時にそのコントロールの説明をステータスバーに表示する

        Dim ctrl As Control
        ' Shows the guide text for the control that received focus, using column 0.
        Dim sMsg As String

        ctrl = sender
        sMsg = GuideCtrl.GetGuideText(
            Me, ctrl.TabIndex, 0)
        SGuideLabel.Text = sMsg

    End Sub

    Private Sub GrdDetail_KeyDown(sender As Object, e As KeyEventArgs) _
        Handles GrdDetail.KeyDown
        Dim iCol As Integer
        Dim iRow As Integer

        iCol = GrdDetail.CurrentCell.ColumnIndex
        iRow = GrdDetail.CurrentCell.RowIndex

    End Sub

    ''' <summary>
    ''' Loads rate numbers and percentages into ds as the "SalesTaxRateMaster" table, which the tax
    ''' column and CalcTotal read.
    ''' </summary>
    Private Sub GetSalesTaxRateMaster()
        Dim da As New SQLiteDataAdapter("SELECT SalesTaxRateNo,SalesTaxRate FROM SalesTaxRateMaster ORDER BY SalesTaxRateNo", dbCommon.objConnect)
        da.Fill(ds, "SalesTaxRateMaster")
    End Sub

    ''' <summary>
    ''' Keeps the row cap current after each user-added row.
    ''' </summary>
    Private Sub GrdDetail_UserAddedRow(sender As Object, e As DataGridViewRowEventArgs) Handles GrdDetail.UserAddedRow
        Call MaxRowControl()
    End Sub

    ''' <summary>
    ''' Frees the new-row line again once a deletion drops the count back under the cap.
    ''' </summary>
    Private Sub GrdDetail_UserDeletedRow(sender As Object, e As DataGridViewRowEventArgs) Handles GrdDetail.UserDeletedRow
        Call MaxRowControl()
    End Sub

    ''' <summary>
    ''' Rows.Count includes the empty new row while adding is on, so nine filled rows plus the new
    ''' row (10) still allow adding; a tenth filled row makes 11, which turns adding off and caps
    ''' the grid at ten filled rows.
    ''' </summary>
    Private Sub MaxRowControl()
        If GrdDetail.Rows.Count > giMAXROW Then
            GrdDetail.AllowUserToAddRows = False
        Else
            GrdDetail.AllowUserToAddRows = True
        End If

    End Sub

End Class
