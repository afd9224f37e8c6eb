''' <summary>
''' Runs the lot master from the menu, then checks its effect on a slip line: choosing a lot on a
''' line replaces the product's unit price with the lot's. Ui.Expect registers the work to do on
''' LotMaster before the menu click opens it. That work closes the form itself, so the test can go
''' on to the slip.
''' </summary>
Public Class LotTests
    <Fact>
    Public Sub LotsAreAddedEditedDeletedAndPriceASlipLine()
        Ui.Run(Sub()
                   SlipTests.Masters()
                   Dim menu = Ui.Open(Of Menu)()
                   Ui.Expect(Of LotMaster)(Sub(f)
                                               Dim list = Ui.Find(Of ListView)(f, "LstLotList")
                                               ' After SlipTests.Masters, the list holds one lot.
                                               Assert.Equal(1, list.Items.Count)
                                               Dim update = Ui.Find(Of Button)(f, "BtnUpdate")
                                               ' The combo displays product names, so setting Text
                                               ' selects that product.
                                               Ui.Find(Of ComboBox)(f, "CmbProdNo").Text = "ナイフ"
                                               Ui.Find(Of TextBox)(f, "TxtProdName").Text = "ナイフ大"
                                               ' A product alone is not enough; BtnUpdate stays off
                                               ' until a LotNo is typed.
                                               Assert.False(update.Enabled)
                                               Ui.Find(Of TextBox)(f, "TxtLotNo").Text = "K-1"
                                               Ui.Find(Of TextBox)(f, "TxtPrice").Text = "3000"
                                               Ui.Click(f, "BtnUpdate")
                                               ' The new lot of product 2 sorts after the existing
                                               ' one, and 3000 is shown as 3,000.
                                               Assert.Equal({"2", "K-1", "ナイフ大", "3,000"}, list.Items(1).SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text))

                                               list.Items(1).Selected = True
                                               ' Selecting the row sets the combo back from the
                                               ' product number.
                                               Assert.Equal("ナイフ", Ui.Find(Of ComboBox)(f, "CmbProdNo").Text)
                                               Ui.Find(Of TextBox)(f, "TxtPrice").Text = "3,200"
                                               Ui.Click(f, "BtnUpdate")
                                               ' K-1 already exists, so this save is an update, and
                                               ' the comma is dropped before 3200 is stored.
                                               Assert.Equal(3200L, Ui.Scalar("SELECT UnitPrice FROM LotMaster WHERE LotNo = 'K-1'"))

                                               list.Items(0).Selected = True
                                               Ui.Answer(DialogResult.Yes)
                                               ' Deletes the first lot, whose values the selection
                                               ' put into the entry fields.
                                               Ui.Click(f, "BtnDelete")
                                               Ui.Find(Of TextBox)(f, "TxtLotNo").Text = "L-01"
                                               Ui.Answer(DialogResult.Yes)
                                               Ui.Answer(DialogResult.OK)
                                               Ui.Click(f, "BtnDelete")
                                               ' The lot typed again is gone, so the delete is
                                               ' refused with the not-registered message.
                                               Assert.Equal("未登録データのため削除できません。", Ui.Messages.Last())
                                               Assert.Equal("K-1", Ui.Scalar("SELECT group_concat(LotNo) FROM LotMaster"))
                                               f.Close()
                                           End Sub)
                   Ui.Click(menu, "BtnLotMaster")

                   Dim detail = SlipTests.OpenSlip(0)
                   Dim grid = Ui.Find(Of DataGridView)(detail, "GrdDetail")
                   SlipTests.ChooseCell(grid, 0, "ProdName", "ナイフ")
                   ' The product alone gives its own price of 2345. Choosing lot K-1 next changes
                   ' the price to the lot's 3200.
                   Assert.Equal(2345L, grid("UnitPrice", 0).Value)
                   SlipTests.ChooseCell(grid, 0, "Lot", "K-1")
                   Assert.Equal(3200L, grid("UnitPrice", 0).Value)
               End Sub)
    End Sub
End Class
