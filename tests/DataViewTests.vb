''' <summary>
''' Drives the slip list form DataView through the Ui helper. Each test runs inside Ui.Run, seeds
''' data with SlipTests and raw SQL through Ui.Scalar, opens the form, sets controls and clicks
''' buttons. It then checks the list, the last message and the table counts. ThreeSlips builds the
''' shared fixture, Listed reduces the list to its comma-joined slip numbers, and SetDate sets or
''' clears a checkable date picker. Dialog answers are given with Ui.Answer before the click that
''' raises them, in the order the dialogs appear.
''' </summary>
Public Class DataViewTests
    ''' <summary>Three slips: 1 printed on 2024/12/01 (both), 2 printed 2024/12/10 (invoice only), 3 unprinted; slip 3 of another customer.</summary>
    Private Shared Sub ThreeSlips()
        SlipTests.Slips(3)
        ' Customer 2 is added so that slip 3 can be moved to it, giving the customer filter two
        ' owners to tell apart.
        Ui.Scalar("INSERT INTO ClientMaster VALUES(2, '鈴木工業', NULL, NULL, NULL, NULL)")
        ' Print dates are stored as yyyyMMdd integers, and 20241201 appears in the list as
        ' 2024/12/01.
        Ui.Scalar("UPDATE DenpyouData SET SeikyuPrintDate = 20241201, NouhinPrintDate = 20241201 WHERE DenpyouNo = 1")
        Ui.Scalar("UPDATE DenpyouData SET SeikyuPrintDate = 20241210 WHERE DenpyouNo = 2")
        Ui.Scalar("UPDATE DenpyouData SET CompanyNo = 2 WHERE DenpyouNo = 3")
    End Sub

    Private Shared Function Listed(view As DataView) As String
        ' Each item's own text is its zero-padded slip number, so the result reads like
        ' 00001,00003.
        Return String.Join(",", Ui.Find(Of ListView)(view, "LstDenpyoList").Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
    End Function

    Private Shared Sub SetDate(view As DataView, name As String, day As Date?)
        Dim picker = Ui.Find(Of DateTimePicker)(view, name)
        ' Nothing unchecks the picker and leaves its Value unchanged; a date checks the picker and
        ' sets that value.
        picker.Checked = day.HasValue
        If day.HasValue Then picker.Value = day.Value
    End Sub

    <Fact>
    Public Sub ListShowsEverySlipWithItsPrintDates()
        Ui.Run(Sub()
                   ThreeSlips()
                   Dim view = Ui.Open(Of DataView)()
                   Dim items = Ui.Find(Of ListView)(view, "LstDenpyoList").Items
                   ' The columns are slip number, subject, customer, invoice print date and
                   ' delivery print date.
                   Assert.Equal({"00001", "件名1", "山田商事", "2024/12/01", "2024/12/01"}, items(0).SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text))
                   ' Slip 3 was never printed, so both of its date columns are empty.
                   Assert.Equal({"00003", "件名3", "鈴木工業", "", ""}, items(2).SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text))
               End Sub)
    End Sub

    <Fact>
    Public Sub SearchNarrowsByCustomerAndPrintDatesWithTheUnprintedOnesWhenAsked()
        Ui.Run(Sub()
                   ThreeSlips()
                   Dim view = Ui.Open(Of DataView)()
                   Ui.Find(Of ComboBox)(view, "CmbCustomerName").SelectedIndex = 1
                   Ui.Click(view, "BtnSearch")
                   ' Index 1 is the customer that owns slips 1 and 2. Index 0, set next, covers
                   ' both customers, since slip 3 of customer 2 is listed under it.
                   Assert.Equal("00001,00002", Listed(view))

                   Ui.Find(Of ComboBox)(view, "CmbCustomerName").SelectedIndex = 0
                   SetDate(view, "DtSeiPrintDayS", #12/5/2024#)
                   Ui.Click(view, "BtnSearch")
                   ' Searching from 2024/12/05 drops slip 1, printed on 2024/12/01, and slip 3,
                   ' which has no invoice date, so only slip 2 is left.
                   Assert.Equal("00002", Listed(view))
                   Ui.Find(Of CheckBox)(view, "ChkSeiNoPrint").Checked = True
                   Ui.Click(view, "BtnSearch")
                   ' The unprinted box adds slip 3, whose invoice print date is empty.
                   Assert.Equal("00002,00003", Listed(view))

                   SetDate(view, "DtSeiPrintDayS", Nothing)
                   Ui.Find(Of CheckBox)(view, "ChkSeiNoPrint").Checked = False
                   SetDate(view, "DtNouPrintDayE", #12/1/2024#)
                   Ui.Click(view, "BtnSearch")
                   ' With delivery dates up to 2024/12/01, only slip 1 matches, because it is the
                   ' only slip with a delivery date.
                   Assert.Equal("00001", Listed(view))
                   ' Both groups together, each widened to its unprinted slips.
                   Ui.Find(Of CheckBox)(view, "ChkNouNoPrint").Checked = True
                   SetDate(view, "DtSeiPrintDayE", #12/9/2024#)
                   Ui.Find(Of CheckBox)(view, "ChkSeiNoPrint").Checked = True
                   Ui.Click(view, "BtnSearch")
                   ' Delivery up to 2024/12/01 or unprinted keeps slips 1, 2 and 3. Invoice up to
                   ' 2024/12/09 or unprinted keeps 1 and 3, dropping slip 2, printed on
                   ' 2024/12/10. Both conditions must hold, which leaves 1 and 3.
                   Assert.Equal("00001,00003", Listed(view))
               End Sub)
    End Sub

    <Fact>
    Public Sub DeleteRemovesTheSlipWithItsRowsAndNeedsASelection()
        Ui.Run(Sub()
                   ThreeSlips()
                   Dim view = Ui.Open(Of DataView)()
                   Ui.Answer(DialogResult.OK)
                   Ui.Click(view, "BtnDel")
                   ' With no row selected, the OK answer closes the refusal message.
                   Assert.StartsWith("伝票データが選択されていません。", Ui.Messages.Last())

                   Ui.Find(Of ListView)(view, "LstDenpyoList").Items(1).Selected = True
                   ' Yes confirms the delete, and OK closes the completion message.
                   Ui.Answer(DialogResult.Yes)
                   Ui.Answer(DialogResult.OK)
                   Ui.Click(view, "BtnDel")
                   Assert.Equal("削除しました。", Ui.Messages.Last())
                   Assert.Equal("00001,00003", Listed(view))
                   ' Slip 2 leaves no rows in the line, invoice or delivery tables, so the three
                   ' counts add up to 0.
                   Assert.Equal(0L, Ui.Scalar("SELECT (SELECT COUNT(*) FROM MeisaiData WHERE DenpyouNo = 2) + (SELECT COUNT(*) FROM SeikyuData WHERE DenpyouNo = 2) + (SELECT COUNT(*) FROM NouhinData WHERE DenpyouNo = 2)"))
                   ' The line rows of slips 1 and 3 remain, four in all.
                   Assert.Equal(4L, Ui.Scalar("SELECT COUNT(*) FROM MeisaiData"))
               End Sub)
    End Sub

    <Fact>
    Public Sub PrintingNeedsACheckedSlip()
        Ui.Run(Sub()
                   ThreeSlips()
                   Dim view = Ui.Open(Of DataView)()
                   Ui.Answer(DialogResult.OK)
                   Ui.Click(view, "BtnPrint")
                   ' No item is checked, so printing stops at this message.
                   Assert.Equal("印刷するデータにチェックをつけてください。", Ui.Messages.Last())
               End Sub)
    End Sub

    <Fact>
    Public Sub DemoEditionRefusesASixthSlip()
        Ui.Run(Sub()
                   SlipTests.Slips(5)
                   Dim view = Ui.Open(Of DataView)()
                   Ui.Answer(DialogResult.OK)
                   Ui.Click(view, "BtnAdd")
                   ' With five slips already stored, adding is refused and the count stays at
                   ' five.
                   Assert.Equal("デモ版で登録可能な伝票件数は5件までです。", Ui.Messages.Last())
                   Assert.Equal(5L, Ui.Scalar("SELECT COUNT(*) FROM DenpyouData"))
               End Sub)
    End Sub
End Class
