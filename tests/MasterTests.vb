''' <summary>
''' Covers the customer, product and own-company master forms and how tax rates are stored. Each
''' test types into a form, presses BtnUpdate or BtnDelete, and checks the list view and the stored
''' rows through Ui.Scalar. Dialog answers are given before the click that raises them.
''' </summary>
Public Class MasterTests
    <Fact>
    Public Sub CustomersAreAddedEditedAndDeleted()
        Ui.Run(Sub()
                   Dim f = Ui.Open(Of CustomerMaster)()
                   Ui.Find(Of TextBox)(f, "TxtCompanyName").Text = "山田商事"
                   ' No number is typed, and the first saved customer is numbered 1.
                   Ui.Find(Of TextBox)(f, "TxtAddress").Text = "東京都"
                   Ui.Click(f, "BtnUpdate")
                   Ui.Find(Of TextBox)(f, "TxtCompanyName").Text = "鈴木工業"
                   ' A second save with no row selected adds customer 2 instead of overwriting
                   ' customer 1.
                   Ui.Click(f, "BtnUpdate")
                   Dim list = Ui.Find(Of ListView)(f, "LstClientList")
                   Assert.Equal({"1", "2"}, list.Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
                   ' The third column holds the address.
                   Assert.Equal("東京都", list.Items(0).SubItems(2).Text)

                   list.Items(1).Selected = True
                   Assert.Equal("鈴木工業", Ui.Find(Of TextBox)(f, "TxtCompanyName").Text)
                   Ui.Find(Of TextBox)(f, "TxtStaff").Text = "鈴木"
                   Ui.Click(f, "BtnUpdate")
                   ' Saving with a row selected changes that customer in place.
                   Assert.Equal("鈴木", Ui.Scalar("SELECT Staff FROM ClientMaster WHERE CompanyNo = 2"))

                   ' Deleting number 1 frees it for the next new customer.
                   list.Items(0).Selected = True
                   Ui.Answer(DialogResult.Yes)
                   Ui.Click(f, "BtnDelete")
                   ' Only customer 2 is left.
                   Assert.Equal(1L, Ui.Scalar("SELECT COUNT(*) FROM ClientMaster"))
                   Ui.Find(Of TextBox)(f, "TxtCompanyName").Text = "佐藤物産"
                   Ui.Click(f, "BtnUpdate")
                   ' The new customer takes number 1 even though number 2 is still in use, so new
                   ' numbers are not simply one above the largest.
                   Assert.Equal("佐藤物産", Ui.Scalar("SELECT CompanyName FROM ClientMaster WHERE CompanyNo = 1"))
               End Sub)
    End Sub

    <Fact>
    Public Sub DeletingAnUnknownCustomerIsRefused()
        Ui.Run(Sub()
                   Dim f = Ui.Open(Of CustomerMaster)()
                   Ui.Answer(DialogResult.Yes)
                   Ui.Answer(DialogResult.OK)
                   Ui.Click(f, "BtnDelete")
                   ' With nothing registered, Yes confirms the delete and OK closes the refusal.
                   Assert.Equal("未登録データのため削除できません。", Ui.Messages.Last())
               End Sub)
    End Sub

    <Fact>
    Public Sub ProductsAreAddedEditedAndDeleted()
        Ui.Run(Sub()
                   Dim f = Ui.Open(Of ProductMaster)()
                   Dim update = Ui.Find(Of Button)(f, "BtnUpdate")
                   ' BtnUpdate starts disabled; after Clear, a name, a price and a tax rate, it is
                   ' enabled.
                   Assert.False(update.Enabled)
                   Ui.Click(f, "BtnClear")
                   Ui.Find(Of TextBox)(f, "TxtProdName").Text = "りんご"
                   Ui.Find(Of TextBox)(f, "TxtPrice").Text = "1234"
                   Ui.Find(Of ComboBox)(f, "CmbTaxRate").SelectedIndex = 1
                   Assert.True(update.Enabled)
                   Ui.Click(f, "BtnUpdate")
                   Dim list = Ui.Find(Of ListView)(f, "LstProdList")
                   ' The columns are number, name, price with separators, and tax rate in percent;
                   ' index 1 is 8.
                   Assert.Equal({"1", "りんご", "1,234", "8"}, list.Items(0).SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text))

                   list.Items(0).Selected = True
                   ' Selecting the row restores the tax rate's position.
                   Assert.Equal(1, Ui.Find(Of ComboBox)(f, "CmbTaxRate").SelectedIndex)
                   Ui.Find(Of TextBox)(f, "TxtProdName").Text = "青りんご"
                   Ui.Find(Of TextBox)(f, "TxtPrice").Text = "2,000"
                   Ui.Find(Of ComboBox)(f, "CmbTaxRate").SelectedIndex = 2
                   Ui.Click(f, "BtnUpdate")
                   ' The price is stored without its comma, and index 2 is stored as tax rate
                   ' number 2.
                   Assert.Equal("青りんご|2000|2", Ui.Scalar("SELECT ProductName || '|' || UnitPrice || '|' || SalesTaxRateNo FROM ProductMaster WHERE ProductNo = 1"))

                   ' A name changed without saving no longer matches the stored row.
                   list.Items(0).Selected = True
                   Ui.Find(Of TextBox)(f, "TxtProdName").Text = "みかん"
                   Ui.Answer(DialogResult.Yes)
                   Ui.Answer(DialogResult.OK)
                   Ui.Click(f, "BtnDelete")
                   Assert.Equal("未登録データのため削除できません。", Ui.Messages.Last())
                   ' Selecting the row again restores the stored name, so this delete succeeds and
                   ' the list empties.
                   list.Items(0).Selected = True
                   Ui.Answer(DialogResult.Yes)
                   Ui.Click(f, "BtnDelete")
                   Assert.Equal(0L, Ui.Scalar("SELECT COUNT(*) FROM ProductMaster"))
                   Assert.Equal(0, list.Items.Count)
               End Sub)
    End Sub

    <Fact>
    Public Sub OwnCompanyIsSavedAndReloaded()
        Ui.Run(Sub()
                   Dim f = Ui.Open(Of MyCompanyMaster)()
                   Ui.Find(Of TextBox)(f, "TxtMyCompanyName").Text = "自社株式会社"
                   Ui.Find(Of TextBox)(f, "TxtInvoiceNumber").Text = "T1234567890123"
                   Ui.Find(Of ComboBox)(f, "CmbSalesTaxRate").SelectedIndex = 1
                   ' OK closes the message shown after saving.
                   Ui.Answer(DialogResult.OK)
                   Ui.Click(f, "BtnUpdate")
                   f.Close()
                   f = Ui.Open(Of MyCompanyMaster)()
                   Assert.Equal("自社株式会社", Ui.Find(Of TextBox)(f, "TxtMyCompanyName").Text)
                   Assert.Equal("T1234567890123", Ui.Find(Of TextBox)(f, "TxtInvoiceNumber").Text)
                   ' Reopening the form reads the saved values back into the fields.
                   Assert.Equal(1, Ui.Find(Of ComboBox)(f, "CmbSalesTaxRate").SelectedIndex)
               End Sub)
    End Sub

    <Fact>
    Public Sub TaxRatesAreStoredByTheirNumberNotByTheirPlaceInTheList()
        Ui.Run(Sub()
                   Dim company = Ui.Open(Of MyCompanyMaster)()
                   Ui.Find(Of ComboBox)(company, "CmbSalesTaxRate").SelectedIndex = 1
                   Ui.Answer(DialogResult.OK)
                   Ui.Click(company, "BtnUpdate")
                   company.Close()
                   ' With the shipped rates, position 1 in the list is tax rate number 1.
                   Assert.Equal(1L, Ui.Scalar("SELECT SalesTaxRateNo FROM MyCompanyMaster"))
                   ' Without the 0 % rate, 8 % is the first entry of the lists.
                   Ui.Scalar("DELETE FROM SalesTaxRateMaster WHERE SalesTaxRateNo = 0")
                   company = Ui.Open(Of MyCompanyMaster)()
                   ' Stored number 1 still shows as 8 after the list lost its first entry, so the
                   ' form finds the rate by its number.
                   Assert.Equal("8", Ui.Find(Of ComboBox)(company, "CmbSalesTaxRate").Text)

                   Dim f = Ui.Open(Of ProductMaster)()
                   Ui.Click(f, "BtnClear")
                   Ui.Find(Of TextBox)(f, "TxtProdName").Text = "ナイフ"
                   Ui.Find(Of ComboBox)(f, "CmbTaxRate").SelectedIndex = 1
                   Ui.Click(f, "BtnUpdate")
                   ' Position 1 now holds 10 %, which is stored as rate number 2 and shown as 10
                   ' in the list.
                   Assert.Equal(2L, Ui.Scalar("SELECT SalesTaxRateNo FROM ProductMaster"))
                   Assert.Equal("10", Ui.Find(Of ListView)(f, "LstProdList").Items(0).SubItems(3).Text)
               End Sub)
    End Sub
End Class
