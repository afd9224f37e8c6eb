Imports System.Reflection

Public Class SharedRulesTests
    <Fact>
    Public Sub BlankNumberIsTheSmallestFreeOneAndZeroWhenFull()
        Ui.Run(Sub()
                   ' Number 1 is free in the fresh database, so it is the one returned.
                   Assert.Equal(1, dbCommon.GetBlankNo(dbCommon.CLIENT_MASTER))
                   Ui.Scalar("INSERT INTO ClientMaster(CompanyNo) VALUES(1), (2), (4)")
                   ' With 1, 2 and 4 taken, the gap 3 is returned rather than 5, one above the
                   ' largest.
                   Assert.Equal(3, dbCommon.GetBlankNo(dbCommon.CLIENT_MASTER))
                   Assert.True(dbCommon.IsExistNo(dbCommon.CLIENT_MASTER, 4))
                   Assert.False(dbCommon.IsExistNo(dbCommon.CLIENT_MASTER, 3))
                   ' A recursive query yields every number from 1 to 9999; OR IGNORE skips rows
                   ' that conflict with the numbers already present instead of failing the
                   ' statement.
                   Ui.Scalar("WITH RECURSIVE n(i) AS (SELECT 1 UNION ALL SELECT i + 1 FROM n WHERE i < 9999) INSERT OR IGNORE INTO ClientMaster(CompanyNo) SELECT i FROM n")
                   ' With 1 to 9999 all used, 0 stands for no free number.
                   Assert.Equal(0, dbCommon.GetBlankNo(dbCommon.CLIENT_MASTER))
               End Sub)
    End Sub

    <Fact>
    Public Sub GuideTextFollowsFormAndTabIndexAndTheSlipGridsColumn()
        Dim product As New Form With {.Name = "ProductMaster"}
        ' Guide text is picked by the form's Name together with the control's tab index.
        Assert.Equal("商品名を入力します。", GuideCtrl.GetGuideText(product, 1))
        ' A tab index outside the form's table, or a form with no table, gives an empty string.
        Assert.Equal("", GuideCtrl.GetGuideText(product, -1))
        Assert.Equal("", GuideCtrl.GetGuideText(product, 9))
        Assert.Equal("", GuideCtrl.GetGuideText(New Form With {.Name = "Other"}, 0))
        Dim detail As New Form With {.Name = "DataDetail"}
        ' For DataDetail the third argument, the grid column, picks the text for tab index 3,
        ' while tab index 2 gives its own text even when a column is passed.
        Assert.Equal("数量を入力します。", GuideCtrl.GetGuideText(detail, 3, 3))
        Assert.Equal("請求書、納品書に出力する件名を入力します。", GuideCtrl.GetGuideText(detail, 2, 3))
    End Sub

    ''' <summary>The tooltip that SetButtonToolTip gave the button, found through the button's MouseEnter handler.</summary>
    Private Shared Function TipOf(button As Button) As String
        ' Reads the button's protected Events list, keyed by Control's private static
        ' MouseEnterEvent object, and takes the one ToolTip among the handlers' targets; Single
        ' fails when none or several were attached.
        Dim events = DirectCast(GetType(ComponentModel.Component).GetProperty("Events", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(button), ComponentModel.EventHandlerList)
        Dim handler = events(GetType(Control).GetField("MouseEnterEvent", BindingFlags.Static Or BindingFlags.NonPublic).GetValue(Nothing))
        Return handler.GetInvocationList().Select(Function(d) d.Target).OfType(Of ToolTip).Single().GetToolTip(button)
    End Function

    <Fact>
    Public Sub EveryButtonNestedOrNotGetsTheTooltipOfItsTabIndex()
        Dim menu As New Form With {.Name = "Menu"}
        Dim top As New Button With {.TabIndex = 6}
        Dim panel As New Panel
        Dim nested As New Button With {.TabIndex = 2}
        panel.Controls.Add(nested)
        menu.Controls.AddRange({top, panel})
        ' Buttons inside the panel are reached too, and each gets the Menu text for its own
        ' TabIndex, 6 and 2 here.
        GuideCtrl.SetButtonToolTip(menu)
        Assert.Equal("請求書・納品書発行ツールを終了します。", TipOf(top))
        Assert.Equal("顧客先情報の登録を行います。", TipOf(nested))
    End Sub

    <Fact>
    Public Sub DateWithoutValueShowsBlankUntilADateIsSet()
        Ui.Run(Sub()
                   Dim f As New Form
                   Dim picker As New NullableDateTimePicker With {.CustomFormat = "yyyy/MM/dd"}
                   f.Controls.Add(picker)
                   f.Show()
                   picker.Value = #12/15/2024#
                   Assert.Equal("2024/12/15", picker.Text)
                   ' OnPreviewKeyDown is protected, so it is called through reflection; Delete
                   ' clears the date.
                   GetType(Control).GetMethod("OnPreviewKeyDown", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(picker, {New PreviewKeyDownEventArgs(Keys.Delete)})
                   Assert.True(picker.IsNull())
                   Assert.Null(picker.Value)
                   Assert.Equal("", picker.Text)
                   ' Setting a date again ends the null state and the text reappears.
                   picker.Value = #1/2/2025#
                   Assert.False(picker.IsNull())
                   Assert.Equal("2025/01/02", picker.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub EnterMovesToTheNextCellAndShiftEnterBack()
        Ui.Run(Sub()
                   Dim f As New Form
                   Dim grid As New DataGridViewEx
                   f.Controls.Add(grid)
                   grid.Columns.Add("A", "A")
                   grid.Columns.Add("B", "B")
                   f.Show()
                   grid.CurrentCell = grid(0, 0)
                   ' Enter moves across to column 1 instead of down a row, and Shift+Enter moves
                   ' back to column 0.
                   Ui.GridKey(grid, Keys.Enter)
                   Assert.Equal(1, grid.CurrentCell.ColumnIndex)
                   Ui.GridKey(grid, Keys.Enter Or Keys.Shift)
                   Assert.Equal(0, grid.CurrentCell.ColumnIndex)
               End Sub)
    End Sub

    <Fact>
    Public Sub ExcelFileInUseCheckPassesAMissingOrFreeFile()
        ' A fresh empty folder, so no other file lies next to the one checked.
        Dim folder = Path.Combine(Path.GetTempPath(), Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(folder)
        Dim file = Path.Combine(folder, "free.xlsx")
        Assert.False(ExcelCommon.ExcelUsingCheck(file))
        IO.File.WriteAllText(file, "x")
        ' A file that exists but that no program holds open also counts as not in use, just as a
        ' missing file does.
        Assert.False(ExcelCommon.ExcelUsingCheck(file))
        ' The check neither creates nor removes files in the folder.
        Assert.Equal({file}, Directory.GetFiles(folder))
    End Sub
End Class
