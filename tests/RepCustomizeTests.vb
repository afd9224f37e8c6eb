''' <summary>
''' Drives the report layout screen through the Ui helpers, each test on a fresh copy of the
''' database that already holds layouts 1 and 2, so a new layout is saved as number 3. The first
''' test reads cell names from a template, gives two of them an attribute, saves, and checks that
''' the layout list, main grid and DataGridViewDB come back from what was stored, then that
''' cancelling an edit restores the saved rows. The second test sets the DB value before the cell
''' name and leaves 明細 unchosen. Each Ui.Answer is queued before the click whose message box it
''' answers.
''' </summary>
Public Class RepCustomizeTests
    ''' <summary>Opened directly: its menu button stays hidden in the demo edition.</summary>
    <Fact>
    Public Sub LayoutMadeFromTemplateNamesIsSavedAndReloaded()
        Ui.Run(Sub()
                   Dim f = Ui.Open(Of RepCustomize)()
                   Dim layouts = Ui.Find(Of ComboBox)(f, "CmbRepNo")
                   Assert.Equal({"1：標準請求書", "2：標準納品書", "9999：(新規作成)"}, layouts.Items.Cast(Of Object).Select(Function(i) i.ToString))
                   Assert.False(Ui.Find(Of Button)(f, "BtnUpdate").Enabled)
                   Dim grid = Ui.Find(Of DataGridView)(f, "DataGridView")
                   ' Rows.Count - 1 leaves out the empty new row the grid keeps at its end, so the
                   ' layout shown on opening has 24 rows.
                   Assert.Equal(24, grid.Rows.Count - 1)

                   Ui.Click(f, "BtnClear")
                   Assert.Equal(0, grid.Rows.Count - 1)
                   Ui.Find(Of TextBox)(f, "TxtRepName").Text = "簡易請求書"
                   Ui.Find(Of TextBox)(f, "TxtRepFileName").Text = "SeikyuTemp.xlsx"
                   ' Queued before the click so the question raised while reading names from the
                   ' template is answered Yes; the grid then holds 69 names.
                   Ui.Answer(DialogResult.Yes)
                   Ui.Click(f, "BtnGetCellName")
                   Dim names = grid.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).Select(Function(r) CStr(r.Cells(0).Value)).ToList()
                   Assert.Equal(69, names.Count)
                   Assert.Contains("製品名10", names)

                   Dim title = names.IndexOf("表題"), subject = names.IndexOf("件名")
                   SlipTests.ChooseCell(grid, title, "属性", "固定値")
                   SlipTests.TypeCell(grid, title, "OutPut", "請求書(簡易)")
                   SlipTests.ChooseCell(grid, title, "明細", "なし")
                   SlipTests.ChooseCell(grid, subject, "属性", "DB値")
                   SlipTests.ChooseCell(grid, subject, "明細", "なし")
                   ' Row 0 of DataGridViewDB is the row that choosing DB値 for 件名 added there.
                   SlipTests.ChooseCell(Ui.Find(Of DataGridView)(f, "DataGridViewDB"), 0, "DBOutput", "件名")
                   Ui.Answer(DialogResult.OK)
                   Ui.Click(f, "BtnUpdate")
                   Assert.Equal("帳票設定を保存しました。", Ui.Messages.Last())
                   Assert.Equal("簡易請求書|0|SeikyuTemp.xlsx", Ui.Scalar("SELECT ReportName || '|' || ReportType || '|' || TempFileName FROM ReportConfig WHERE ReportNo = 3"))

                   Assert.Equal({"1：標準請求書", "2：標準納品書", "3：簡易請求書", "9999：(新規作成)"}, layouts.Items.Cast(Of Object).Select(Function(i) i.ToString))
                   Assert.Equal("3：簡易請求書", layouts.Text)
                   ' Only the two rows given an attribute are saved and shown again as
                   ' name|attribute|output: 固定値 comes back as 0 with its fixed text, DB値 as 1 with
                   ' the DB column 件名, and the other 67 names are dropped.
                   Assert.Equal({"表題|0|請求書(簡易)", "件名|1|件名"}, grid.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).Select(Function(r) $"{r.Cells(0).Value}|{r.Cells(1).Value}|{r.Cells(2).Value}"))
                   Assert.Equal("件名", Ui.Find(Of DataGridView)(f, "DataGridViewDB")(1, 0).Value)
                   Assert.True(Ui.Find(Of Button)(f, "BtnUpdate").Enabled)

                   ' Removing row 0 and then cancelling with Yes brings both saved rows back, so
                   ' the edit is not kept.
                   grid.Rows.RemoveAt(0)
                   Ui.Answer(DialogResult.Yes)
                   Ui.Click(f, "BtnCancel")
                   Assert.Equal(2, grid.Rows.Count - 1)
               End Sub)
    End Sub

    <Fact>
    Public Sub DbValueChosenBeforeTheCellNameAndRowsWithoutDetailAreSavedAndShownAgain()
        Ui.Run(Sub()
                   Dim f = Ui.Open(Of RepCustomize)()
                   Ui.Click(f, "BtnClear")
                   Ui.Find(Of TextBox)(f, "TxtRepName").Text = "簡易納品書"
                   Ui.Find(Of TextBox)(f, "TxtRepFileName").Text = "NouhinTemp.xlsx"
                   Dim grid = Ui.Find(Of DataGridView)(f, "DataGridView"), mirror = Ui.Find(Of DataGridView)(f, "DataGridViewDB")
                   ' DB値 before the name adds a mirror row without a name, named afterwards; 明細 stays unchosen.
                   SlipTests.ChooseCell(grid, 0, "属性", "DB値")
                   SlipTests.TypeCell(grid, 0, "CelName", "件名")
                   SlipTests.TypeCell(grid, 1, "CelName", "表題")
                   SlipTests.ChooseCell(grid, 1, "属性", "固定値")
                   SlipTests.TypeCell(grid, 1, "OutPut", "納品書(簡易)")
                   ' The mirror row that was added without a name gets its name here, then its DB
                   ' column.
                   SlipTests.TypeCell(mirror, 0, "CellName", "件名")
                   SlipTests.ChooseCell(mirror, 0, "DBOutput", "件名")
                   Ui.Answer(DialogResult.OK)
                   Ui.Click(f, "BtnUpdate")
                   Assert.Equal("帳票設定を保存しました。", Ui.Messages.Last())
                   ' Both rows are saved with Detail NULL because 明細 was never chosen.
                   Assert.Equal(2L, Ui.Scalar("SELECT COUNT(*) FROM ReportOutPattern WHERE ReportNo = 3 AND Detail IS NULL"))
                   ' Rows come back in the order they were entered, with the unchosen 明細 shown as
                   ' an empty fourth column.
                   Assert.Equal({"件名|1|件名|", "表題|0|納品書(簡易)|"}, grid.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).Select(Function(r) $"{r.Cells(0).Value}|{r.Cells(1).Value}|{r.Cells(2).Value}|{r.Cells(3).Value}"))
               End Sub)
    End Sub
End Class
