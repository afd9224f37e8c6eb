''' <summary>
''' Builds saved slips the way a user would and checks how the slip screen DataDetail stores, lists
''' and reopens them. EditCell enters a grid cell, changes its editing control and ends the edit;
''' TypeCell and ChooseCell wrap it, and EnterSlip uses them to fill a two-line slip and save it.
''' OpenSlip, NewSlip and Slips build on one another, so a test can start from any number of stored
''' slips. A Ui.Answer or Ui.Expect must be queued before the click or key that opens its window.
''' </summary>
Public Class SlipTests
    ''' <summary>A customer, a product at 8 %, one at 10 % and a lot of the first, made as the masters do.</summary>
    Friend Shared Sub Masters()
        Ui.Scalar("INSERT INTO ClientMaster VALUES(1, '山田商事', '山田', '100-0001', '東京都', '03-0000-0000')")
        ' Product 1 costs 1000 at rate number 1 and product 2 costs 2345 at rate number 2; the
        ' sums checked below treat rate 1 as 8 % and rate 2 as 10 %.
        Ui.Scalar("INSERT INTO ProductMaster VALUES(1, 'りんご', 1000, 1), (2, 'ナイフ', 2345, 2)")
        Ui.Scalar("INSERT INTO LotMaster VALUES(1, 'L-01', 'りんご特選', 1500)")
    End Sub

    ''' <summary>Edits one grid cell as a user does: enter it, change the editing control, leave it.</summary>
    Friend Shared Sub EditCell(grid As DataGridView, row As Integer, column As String, change As Action(Of Control))
        grid.CurrentCell = grid(column, row)
        grid.BeginEdit(True)
        change(grid.EditingControl)
        ' EndEdit commits the editing control's value to the cell, as leaving the cell would.
        grid.EndEdit()
    End Sub

    Friend Shared Sub TypeCell(grid As DataGridView, row As Integer, column As String, text As String)
        EditCell(grid, row, column, Sub(c) c.Text = text)
    End Sub

    Friend Shared Sub ChooseCell(grid As DataGridView, row As Integer, column As String, text As String)
        EditCell(grid, row, column, Sub(c)
                                        Dim box = DirectCast(c, ComboBox)
                                        ' Items are matched by their shown text through
                                        ' GetItemText, so items with a display member work too;
                                        ' First throws if no item shows that text.
                                        box.SelectedIndex = Enumerable.Range(0, box.Items.Count).First(Function(i) box.GetItemText(box.Items(i)) = text)
                                    End Sub)
    End Sub

    ''' <summary>Enters a slip of two lines, one at 8 % from a lot and one at 10 %, and saves it.</summary>
    Friend Shared Sub EnterSlip(d As DataDetail, title As String)
        ' Index 0 is the blank customer entry, so 1 is the first registered customer.
        Ui.Find(Of ComboBox)(d, "CmbCustomerName").SelectedIndex = 1
        Ui.Find(Of TextBox)(d, "TxtTitle").Text = title
        Dim grid = Ui.Find(Of DataGridView)(d, "GrdDetail")
        ' Typed as digits; it is shown back as 2024/12/15 when the slip is reopened.
        TypeCell(grid, 0, "TradingDay", "20241215")
        ChooseCell(grid, 0, "ProdName", "りんご")
        ' The lot is chosen after the product, and its price of 1500 becomes the line's unit
        ' price.
        ChooseCell(grid, 0, "Lot", "L-01")
        TypeCell(grid, 0, "Quantity", "3")
        ChooseCell(grid, 1, "ProdName", "ナイフ")
        TypeCell(grid, 1, "Quantity", "2")
        Ui.Find(Of TextBox)(d, "TxtSeikyuNo").Text = "S-1"
        Ui.Find(Of TextBox)(d, "TxtNouhinNo").Text = "N-1"
        Ui.Answer(DialogResult.OK)
        Ui.Click(d, "BtnUpd")
    End Sub

    ''' <summary>Opens the slip screen on that slip, 0 for a new one, as DataView does.</summary>
    Friend Shared Function OpenSlip(no As Integer) As DataDetail
        Dim d As New DataDetail
        ' The number is set before Show; 0 makes the screen offer the next free number.
        d.SetDenpyoNo(no)
        d.Show()
        Return d
    End Function

    ''' <summary>Enters and saves a new slip on the slip screen.</summary>
    Friend Shared Sub NewSlip(title As String)
        Dim d = OpenSlip(0)
        EnterSlip(d, title)
        d.Close()
    End Sub

    ''' <summary>The masters and that many saved slips, titled 件名1, 件名2, ...</summary>
    Friend Shared Sub Slips(count As Integer)
        Masters()
        For i = 1 To count
            NewSlip("件名" & i)
        Next
    End Sub

    <Fact>
    Public Sub SlipWithTwoRatesIsSavedListedAndReopened()
        Ui.Run(Sub()
                   Masters()
                   Dim view = Ui.Open(Of DataView)()
                   ' Queued before BtnAdd, which opens DataDetail; the Ui timer hands that window
                   ' to this answer, where the first slip is offered number 00001.
                   Ui.Expect(Of DataDetail)(Sub(d)
                                                Assert.Equal("00001", Ui.Find(Of TextBox)(d, "TxtDocNo").Text)
                                                EnterSlip(d, "12月分")
                                                Assert.Equal("更新しました。", Ui.Messages.Last())
                                                d.Close()
                                            End Sub)
                   Ui.Click(view, "BtnAdd")
                   Assert.Equal("4500|4690|360|469|829|10019", Ui.Scalar("SELECT (SELECT SubTotalTax FROM TaxData WHERE DenpyouNo = 1 AND SalesTaxRateNo = 1) || '|' || (SELECT SubTotalTax FROM TaxData WHERE DenpyouNo = 1 AND SalesTaxRateNo = 2) || '|' || (SELECT TaxTotalTax FROM TaxData WHERE DenpyouNo = 1 AND SalesTaxRateNo = 1) || '|' || (SELECT TaxTotalTax FROM TaxData WHERE DenpyouNo = 1 AND SalesTaxRateNo = 2) || '|' || TaxTotal || '|' || Total FROM DenpyouData WHERE DenpyouNo = 1"))
                   ' Price holds the line amount 4500 rather than the unit price, and the date is
                   ' stored as 20241215.
                   Assert.Equal("1|1|L-01|3|4500|1|20241215", Ui.Scalar("SELECT MeisaiNo || '|' || ProductNo || '|' || LotNo || '|' || Quantity || '|' || Price || '|' || SalesTaxRateNo || '|' || TradingDay FROM MeisaiData WHERE MeisaiNo = 1"))
                   Dim list = Ui.Find(Of ListView)(view, "LstDenpyoList")
                   Assert.Equal({"00001", "12月分", "山田商事", "", ""}, list.Items(0).SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text))

                   list.Items(0).Selected = True
                   Ui.Expect(Of DataDetail)(Sub(d)
                                                Dim grid = Ui.Find(Of DataGridView)(d, "GrdDetail")
                                                Assert.Equal("2024/12/15", grid("TradingDay", 0).FormattedValue)
                                                Assert.Equal("L-01", grid("Lot", 0).Value)
                                                Assert.Equal(1500L, grid("UnitPrice", 0).Value)
                                                Assert.Equal("ナイフ", grid("ProdName", 1).FormattedValue)
                                                Assert.Equal("", grid("TradingDay", 1).FormattedValue)
                                                Assert.Equal("10,019", Ui.Find(Of TextBox)(d, "TxtTotal").Text)
                                                Assert.Equal("S-1", Ui.Find(Of TextBox)(d, "TxtSeikyuNo").Text)
                                                ' The billing date holds a value although EnterSlip
                                                ' never set one.
                                                Assert.False(Ui.Find(Of NullableDateTimePicker)(d, "DtSeikyuDate").IsNull)
                                                d.Close()
                                            End Sub)
                   ' Press sends Enter through the form's own key handling with the list focused,
                   ' which opens the selected slip for the Expect queued above.
                   Ui.Press(view, list, Keys.Enter)
               End Sub)
    End Sub

    <Fact>
    Public Sub MissingOrUsedNumberIsRefused()
        Ui.Run(Sub()
                   Masters()
                   NewSlip("a")
                   Dim d = OpenSlip(0)
                   Assert.Equal("00002", Ui.Find(Of TextBox)(d, "TxtDocNo").Text)
                   ' "1" is refused as the saved slip 00001, so leading zeros make no difference.
                   Ui.Find(Of TextBox)(d, "TxtDocNo").Text = "1"
                   Ui.Answer(DialogResult.OK)
                   Ui.Click(d, "BtnUpd")
                   Assert.Equal("既に使用されている伝票Noです。", Ui.Messages.Last())
                   Ui.Find(Of TextBox)(d, "TxtDocNo").Text = ""
                   Ui.Answer(DialogResult.OK)
                   Ui.Click(d, "BtnUpd")
                   Assert.Equal("伝票Noが未登録です。", Ui.Messages.Last())
                   Assert.Equal(1L, Ui.Scalar("SELECT COUNT(*) FROM DenpyouData"))
               End Sub)
    End Sub

    <Fact>
    Public Sub LineIsDeletedOnlyAfterTheQuestion()
        Ui.Run(Sub()
                   Slips(1)
                   Dim d = OpenSlip(1)
                   Dim grid = Ui.Find(Of DataGridView)(d, "GrdDetail")
                   grid.CurrentCell = grid(0, 0)
                   grid.Rows(0).Selected = True
                   Ui.Answer(DialogResult.No)
                   Ui.GridKey(grid, Keys.Delete)
                   ' Answering No keeps both lines.
                   Assert.Equal(2, grid.Rows.Count - 1)
                   grid.Rows(0).Selected = True
                   Ui.Answer(DialogResult.Yes)
                   Ui.GridKey(grid, Keys.Delete)
                   Assert.Equal("選択している行を削除しますか？", Ui.Messages.Last())
                   ' Answering Yes removes the first line, so the knife line moves up to row 0.
                   Assert.Equal("ナイフ", grid("ProdName", 0).FormattedValue)
               End Sub)
    End Sub

    <Fact>
    Public Sub SlipWithTheBlankCustomerIsSavedAndShownWhileNoCustomerIsRegistered()
        Ui.Run(Sub()
                   ' Masters is not called here, so the customer list holds only the blank entry.
                   Dim d = OpenSlip(0)
                   Ui.Find(Of ComboBox)(d, "CmbCustomerName").SelectedIndex = 0
                   Ui.Answer(DialogResult.OK)
                   Ui.Click(d, "BtnUpd")
                   Assert.Equal("更新しました。", Ui.Messages.Last())
                   Assert.Equal(0, Ui.Find(Of ComboBox)(d, "CmbCustomerName").SelectedIndex)
                   ' The blank customer is stored as NULL, which ExecuteScalar returns as DBNull.
                   Assert.IsType(Of DBNull)(Ui.Scalar("SELECT CompanyNo FROM DenpyouData"))
               End Sub)
    End Sub
End Class
