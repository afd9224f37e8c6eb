Option Compare Text
Option Explicit On
Imports System.Data.SQLite

''' <summary>
''' Edits the LotMaster table: lots of a registered product, each with its own name and unit price.
''' LotNo is the key, as in dbCommon.
''' </summary>
Public Class LotMaster
    ''' <summary>
    ''' The product list is filled before the lot list, so that a row selected later can find its
    ''' product in the combo box.
    ''' </summary>
    Private Sub LotMaster_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        '登録済み商品をコンボにセット
        Dim dtProd As New DataTable
        ' IFNULL turns a missing product name into empty display text. ProductNo becomes the
        ' combo's value, which the selection handler sets and BtnUpdate_Click stores as the lot's
        ' product.
        Dim da As New SQLiteDataAdapter("SELECT ProductNo, IFNULL(ProductName, '') AS ProductName FROM ProductMaster ORDER BY ProductNo", objConnect)
        da.Fill(dtProd)
        CmbProdNo.DataSource = dtProd
        CmbProdNo.ValueMember = "ProductNo"
        CmbProdNo.DisplayMember = "ProductName"
        ' With no product selected and LotNo still empty, JudgeBtnUpdateEnabled leaves BtnUpdate
        ' off.
        CmbProdNo.SelectedIndex = -1

        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        GuideCtrl.SetButtonToolTip(Me)
        PrintListView()
    End Sub

    Private Sub BtnBack_Click(sender As Object, e As EventArgs) Handles BtnBack.Click
        Close()
    End Sub

    ''' <summary>
    ''' Rebuilds the list: product number, LotNo, name and price as #,0.
    ''' </summary>
    Private Sub PrintListView()
        ' Clearing first makes this a full rebuild, so calling it after each save or delete never
        ' duplicates rows.
        LstLotList.Items.Clear()
        Dim dt As New DataTable
        ' The column order here fixes the sub-item positions that are read back on selection: 1 is
        ' LotNo, 2 is the name and 3 is the price.
        Dim da As New SQLiteDataAdapter("SELECT ProductNo, LotNo, ProductName, UnitPrice FROM LotMaster ORDER BY ProductNo, LotNo", objConnect)
        da.Fill(dt)
        For Each dRow As DataRow In dt.Rows
            Dim item As ListViewItem = LstLotList.Items.Add(dRow("ProductNo").ToString)
            item.SubItems.Add(dRow("LotNo").ToString)
            item.SubItems.Add(dRow("ProductName").ToString)
            ' A NULL price still gets an empty sub-item, so SubItems(3) exists when a row is
            ' selected. A price of 3200 is shown as 3,200.
            If dRow("UnitPrice") IsNot DBNull.Value Then
                item.SubItems.Add(Format(dRow("UnitPrice"), "#,0"))
            Else
                item.SubItems.Add("")
            End If
        Next
    End Sub

    Private Sub LstLotList_SelectedIndexChanged(sender As Object, e As EventArgs) Handles LstLotList.SelectedIndexChanged
        ' The event also fires when the selection is cleared, and then the fields are left as they
        ' are.
        If LstLotList.SelectedItems.Count > 0 Then
            ' The list text is the product number as a string. CLng turns it into a number for
            ' SelectedValue, which selects the product with that ProductNo.
            CmbProdNo.SelectedValue = CLng(LstLotList.SelectedItems(0).Text)
            TxtLotNo.Text = LstLotList.SelectedItems(0).SubItems(1).Text
            TxtProdName.Text = LstLotList.SelectedItems(0).SubItems(2).Text
            ' The price keeps its thousands separators here, and BtnUpdate_Click removes them
            ' before parsing.
            TxtPrice.Text = LstLotList.SelectedItems(0).SubItems(3).Text
        End If
    End Sub

    Private Sub BtnUpdate_Click(sender As Object, e As EventArgs) Handles BtnUpdate.Click
        ' All four parameters are added before the command text is chosen, because UPDATE and
        ' INSERT use the same names.
        Dim objCommand As SQLiteCommand = objConnect.CreateCommand
        objCommand.Parameters.Add(New SQLiteParameter("@PRODUCTNO", CmbProdNo.SelectedValue))
        objCommand.Parameters.Add(New SQLiteParameter("@LOTNO", TxtLotNo.Text))
        objCommand.Parameters.Add(New SQLiteParameter("@PRODUCTNAME", TxtProdName.Text))
        ' An empty price is stored as NULL, which PrintListView shows as an empty column.
        If TxtPrice.Text = "" Then
            objCommand.Parameters.Add(New SQLiteParameter("@PRICE", DBNull.Value))
        Else
            ' Commas are stripped first, so 3,200 is stored as the integer 3200. Text outside the
            ' Integer range makes Integer.Parse throw, and nothing is saved.
            objCommand.Parameters.Add(New SQLiteParameter("@PRICE", Integer.Parse(TxtPrice.Text.Replace(",", ""))))
        End If

        ' An existing LotNo is updated, a new one inserted.
        If IsExistLot() Then
            ' Rows are matched by LotNo alone, so saving can move an existing lot to another
            ' product.
            objCommand.CommandText = "UPDATE LotMaster SET ProductNo = @PRODUCTNO, ProductName = @PRODUCTNAME, UnitPrice = @PRICE WHERE LotNo = @LOTNO"
        Else
            ' With no column list, the values fill the table's columns in their declared order:
            ' product number, LotNo, name, price.
            objCommand.CommandText = "INSERT INTO LotMaster VALUES(@PRODUCTNO, @LOTNO, @PRODUCTNAME, @PRICE)"
        End If
        objCommand.ExecuteNonQuery()

        ' The list is rebuilt first, and then the Clear handler empties the fields, which also
        ' turns BtnUpdate off.
        PrintListView()
        BtnClear_Click(sender, e)
    End Sub

    Private Sub BtnDelete_Click(sender As Object, e As EventArgs) Handles BtnDelete.Click
        If MsgBox("製品情報を削除してよろしいですか？", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then
            ' The check uses the typed LotNo, not the selected row. Retyping a lot that was
            ' already deleted therefore reaches the not-registered message.
            If IsExistLot() Then
                Dim objCommand As SQLiteCommand = objConnect.CreateCommand
                objCommand.CommandText = "DELETE FROM LotMaster WHERE LotNo = @LOTNO"
                objCommand.Parameters.Add(New SQLiteParameter("@LOTNO", TxtLotNo.Text))
                objCommand.ExecuteNonQuery()
            Else
                MsgBox("未登録データのため削除できません。")
            End If
            ' The list and fields are refreshed even when nothing was deleted.
            PrintListView()
            BtnClear_Click(sender, e)
        End If
    End Sub

    Private Function IsExistLot() As Boolean
        Dim objCommand As SQLiteCommand = objConnect.CreateCommand
        objCommand.CommandText = "SELECT COUNT(*) FROM LotMaster WHERE LotNo = @LOTNO"
        objCommand.Parameters.Add(New SQLiteParameter("@LOTNO", TxtLotNo.Text))
        ' ExecuteScalar returns the count as an Object, and CLng converts it before the
        ' comparison.
        Return CLng(objCommand.ExecuteScalar()) > 0
    End Function

    Private Sub BtnClear_Click(sender As Object, e As EventArgs) Handles BtnClear.Click
        CmbProdNo.SelectedIndex = -1
        TxtProdName.Clear()
        TxtLotNo.Clear()
        TxtPrice.Clear()
    End Sub

    ''' <summary>
    ''' The handler is bound to both events, so the button follows whichever of product or LotNo
    ''' changed last. Name and price may stay empty.
    ''' </summary>
    Private Sub JudgeBtnUpdateEnabled(sender As Object, e As EventArgs) Handles CmbProdNo.SelectedIndexChanged, TxtLotNo.TextChanged
        ' A lot needs its product and its number.
        BtnUpdate.Enabled = CmbProdNo.SelectedIndex >= 0 And TxtLotNo.Text <> ""
    End Sub

    Private Sub Control_Enter(sender As Object, e As EventArgs) Handles CmbProdNo.Enter, TxtProdName.Enter, TxtLotNo.Enter, TxtPrice.Enter, BtnClear.Enter, BtnUpdate.Enter, BtnDelete.Enter, LstLotList.Enter, BtnBack.Enter
        ' The guide text is looked up by the TabIndex of the control that received focus.
        SGuideLabel.Text = GuideCtrl.GetGuideText(Me, CType(sender, Control).TabIndex, 0)
    End Sub

    Private Sub LotMaster_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        ' Enter moves to the next control and Shift+Enter back, except in the list; Esc closes.
        If e.KeyCode = Keys.Enter AndAlso Not TypeOf Me.ActiveControl Is ListView Then
            ' The direction argument is True unless Shift is the only modifier. Shift+Enter moves
            ' back, Ctrl+Shift+Enter still moves forward, and the search wraps past the last
            ' control.
            Me.SelectNextControl(Me.ActiveControl, e.Modifiers <> Keys.Shift, True, True, True)
        End If
        If e.KeyCode = Keys.Escape Then
            ' Esc goes through the Back button's handler, which closes the form.
            BtnBack_Click(sender, e)
        End If
    End Sub

    Private Sub TxtPrice_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtPrice.KeyPress
        '入力を数値とカンマに制限
        If (e.KeyChar < "0"c Or e.KeyChar > "9"c) And e.KeyChar <> vbBack And e.KeyChar <> "," Then
            ' Only digits, backspace and the comma pass; any other key press is dropped.
            e.Handled = True
        End If
    End Sub

    Private Sub TxtPrice_Leave(sender As Object, e As EventArgs) Handles TxtPrice.Leave
        If TxtPrice.Text <> "" Then
            ' Leaving the box reformats the number with thousands separators, so 3200 becomes
            ' 3,200. Text that does not convert to Long throws here.
            TxtPrice.Text = String.Format("{0:#,0}", CType(TxtPrice.Text, Long))
        End If
    End Sub
End Class
