Imports ClosedXML.Excel

Public Class OutputTests
    ''' <summary>
    ''' Returns the first cell of a defined name as text, writing dates as yyyy/MM/dd so that every
    ''' expected value can be a string.
    ''' </summary>
    Private Shared Function Named(book As XLWorkbook, name As String) As String
        ' ClosedXML keeps a text that reads as a date as that date.
        Dim cell = book.Range(name).FirstCell()
        Return If(cell.DataType = XLDataType.DateTime, cell.GetDateTime().ToString("yyyy/MM/dd"), cell.GetString())
    End Function

    ''' <summary>Checks the listed slips and presses 伝票発行; the answer works the output screen.</summary>
    Private Shared Sub Print(view As DataView, answer As Action(Of OutputCheck))
        ' Every listed slip is checked, because printing refuses to start with none checked.
        For Each item As ListViewItem In Ui.Find(Of ListView)(view, "LstDenpyoList").Items
            item.Checked = True
        Next
        ' The output form is handled as it opens, and closing it at the end returns control to the
        ' click below.
        Ui.Expect(Of OutputCheck)(Sub(o)
                                      answer(o)
                                      o.Close()
                                  End Sub)
        Ui.Click(view, "BtnPrint")
    End Sub

    <Fact>
    Public Sub InvoiceAndDeliveryNoteHoldTheSlipAndRecordPrintDates()
        Ui.Run(Sub()
                   SlipTests.Masters()
                   ' The last column gives the own company tax rate number 2.
                   Ui.Scalar("INSERT INTO MyCompanyMaster VALUES('自社', 'T123', '100-0002', '千代田区', '03-1111-1111', '', '', '', 2)")
                   SlipTests.NewSlip("12月分")
                   Dim view = Ui.Open(Of DataView)()
                   ' Each report gets its own file in the test folder, chosen through
                   ' Ui.AnswerFile.
                   Dim invoice = Path.Combine(Ui.Folder, "invoice.xlsx"), delivery = Path.Combine(Ui.Folder, "delivery.xlsx")
                   Dim opened As New StringWriter
                   Dim out = Console.Out
                   ' The Excel application's Visible setter writes "Excel: " and each open
                   ' workbook's full path to standard output. Capturing that output shows which
                   ' files were opened, and the Finally block restores the console even if
                   ' printing fails.
                   Console.SetOut(opened)
                   Try
                       Print(view, Sub(o)
                                       Ui.Find(Of CheckBox)(o, "ChkSeiOutput").Checked = True
                                       Ui.Find(Of CheckBox)(o, "ChkNouOutput").Checked = True
                                       Ui.AnswerFile(invoice)
                                       Ui.AnswerFile(delivery)
                                       Ui.Answer(DialogResult.Yes)
                                       ' Files are answered invoice first, then delivery note.
                                       ' With Yes to the last question, both workbooks are
                                       ' reported as opened.
                                       Ui.Click(o, "BtnOutput")
                                   End Sub)
                   Finally
                       Console.SetOut(out)
                   End Try
                   Assert.Contains("Excel: " & invoice, opened.ToString)
                   Assert.Contains("Excel: " & delivery, opened.ToString)

                   Dim today = Date.Today
                   Using book As New XLWorkbook(invoice)
                       Assert.Equal({"御請求書", "山田商事", "12月分", "S-1", today.ToString("yyyy/MM/dd"), "2024/12/15", "りんご ※", "3", "1500", "4500", "ナイフ", "2345",
                                     "4500", "360", "4690", "469", "9190", "829", "10019", "自社", "T123", "千代田区"},
                                    {"表題", "取引先会社名", "件名", "請求No", "請求日", "取引日1", "製品名1", "数量1", "単価1", "金額1", "製品名2", "単価2",
                                     "小計8", "税額8", "小計10", "税額10", "小計", "税額", "合計金額", "請求元会社名", "登録番号", "自社住所"}.Select(Function(n) Named(book, n)))
                   End Using
                   Using book As New XLWorkbook(delivery)
                       ' The delivery note carries the same total. Remark 1 holds the line's LotNo
                       ' and remark 2 is empty.
                       Assert.Equal({"納品書", "N-1", today.ToString("yyyy/MM/dd"), "L-01", "", "10019"},
                                    {"表題", "納品No", "納品日", "備考1", "備考2", "合計金額"}.Select(Function(n) Named(book, n)))
                   End Using
                   Dim ymd = today.ToString("yyyyMMdd")
                   ' Print dates must be stored as SQLite integers in yyyyMMdd form, not as text.
                   Assert.Equal($"integer{ymd}|integer{ymd}", Ui.Scalar("SELECT typeof(SeikyuPrintDate) || SeikyuPrintDate || '|' || typeof(NouhinPrintDate) || NouhinPrintDate FROM DenpyouData"))
                   Dim item = Ui.Find(Of ListView)(view, "LstDenpyoList").Items(0)
                   Assert.Equal(today.ToString("yyyy/MM/dd"), item.SubItems(3).Text)
                   ' The list shows the new print dates without being reopened.
                   Assert.Equal(today.ToString("yyyy/MM/dd"), item.SubItems(4).Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub LayoutNameMissingFromTheTemplateStopsAndWritesNothing()
        Ui.Run(Sub()
                   SlipTests.Masters()
                   SlipTests.NewSlip("12月分")
                   ' Each of layouts 1 and 2 gets a row naming a cell that the templates lack.
                   Ui.Scalar("INSERT INTO ReportOutPattern VALUES(1, 25, '無い名前', 0, 'x', 0, 0), (2, 24, '無い名前', 0, 'x', 0, 0)")
                   Dim view = Ui.Open(Of DataView)()
                   Dim invoice = Path.Combine(Ui.Folder, "invoice.xlsx")
                   Print(view, Sub(o)
                                   Ui.Find(Of CheckBox)(o, "ChkSeiOutput").Checked = True
                                   Ui.Find(Of CheckBox)(o, "ChkNouOutput").Checked = False
                                   Ui.AnswerFile(invoice)
                                   Ui.Answer(DialogResult.OK)
                                   Ui.Click(o, "BtnOutput")
                               End Sub)
                   Assert.Equal("セル名称『無い名前』は存在しません。帳票カスタマイズ設定を見直してください。", Ui.Messages.Last())
                   Assert.False(File.Exists(invoice))
                   ' Output stops before the file is written and before the invoice print date is
                   ' recorded.
                   Assert.IsType(Of DBNull)(Ui.Scalar("SELECT SeikyuPrintDate FROM DenpyouData"))

                   Dim delivery = Path.Combine(Ui.Folder, "delivery.xlsx")
                   Print(view, Sub(o)
                                   Ui.Find(Of CheckBox)(o, "ChkSeiOutput").Checked = False
                                   Ui.Find(Of CheckBox)(o, "ChkNouOutput").Checked = True
                                   Ui.AnswerFile(delivery)
                                   Ui.Answer(DialogResult.OK)
                                   Ui.Click(o, "BtnOutput")
                               End Sub)
                   Assert.Equal("セル名称『無い名前』は存在しません。帳票カスタマイズ設定を見直してください。", Ui.Messages.Last())
                   Assert.False(File.Exists(delivery))
                   ' The delivery note stops the same way and keeps its print date empty.
                   Assert.IsType(Of DBNull)(Ui.Scalar("SELECT NouhinPrintDate FROM DenpyouData"))
               End Sub)
    End Sub

    <Fact>
    Public Sub LayoutRowsFillACellFromTheFirstLineOrTheNumberedCellsFromEveryLine()
        Ui.Run(Sub()
                   SlipTests.Masters()
                   SlipTests.NewSlip("12月分")
                   ' A second slip without lines gives null line fields.
                   Dim empty = SlipTests.OpenSlip(0)
                   Ui.Find(Of ComboBox)(empty, "CmbCustomerName").SelectedIndex = 1
                   Ui.Answer(DialogResult.OK)
                   Ui.Click(empty, "BtnUpd")
                   empty.Close()
                   ' With every payment limit empty, the 製品名 cells fed from it come out blank.
                   Ui.Scalar("UPDATE SeikyuData SET PayLimit = NULL")
                   ' Adds layouts 3 and 4 with their template files.
                   Ui.Scalar("INSERT INTO ReportConfig VALUES(3, '一行請求書', 0, 'SeikyuTemp.xlsx'), (4, '一行納品書', 1, 'NouhinTemp.xlsx')")
                   ' Detail 0 rows write the first line into a header cell; Detail 1 rows fill the
                   ' numbered cells of every line.
                   Ui.Scalar("INSERT INTO ReportOutPattern VALUES(3, 1, '表題', 1, '取引日', 0, 0), (3, 2, '件名', 1, '製品名', 0, 0), (3, 3, '請求No', 1, '数量', 0, 0)," &
                             " (3, 4, '取引先会社名', 1, '単価', 0, 0), (3, 5, '備考', 1, '金額', 0, 0), (3, 6, '取引日', 1, '請求日', 1, 10), (3, 7, '製品名', 1, '支払期限', 1, 10)," &
                             " (4, 1, '表題', 1, '取引日', 0, 0), (4, 2, '件名', 1, '製品名', 0, 0), (4, 3, '納品No', 1, '数量', 0, 0), (4, 4, '取引先会社名', 1, '単価', 0, 0)," &
                             " (4, 5, '請求元会社名', 1, '金額', 0, 0), (4, 6, '取引日', 1, '納品日', 1, 10), (4, 7, '備考', 1, '納品No', 1, 10)")
                   Dim view = Ui.Open(Of DataView)()
                   Dim invoice = Path.Combine(Ui.Folder, "invoice.xlsx"), delivery = Path.Combine(Ui.Folder, "delivery.xlsx")
                   Dim emptyInvoice = Path.Combine(Ui.Folder, "invoice2.xlsx"), emptyDelivery = Path.Combine(Ui.Folder, "delivery2.xlsx")
                   ' The layout lists are hidden on this screen; the test picks the custom layouts behind them.
                   Print(view, Sub(o)
                                   Ui.Find(Of ComboBox)(o, "CmbSeiRepNo").SelectedIndex = 1
                                   Ui.Find(Of ComboBox)(o, "CmbNouRepNo").SelectedIndex = 1
                                   Ui.Find(Of CheckBox)(o, "ChkSeiOutput").Checked = True
                                   Ui.Find(Of CheckBox)(o, "ChkNouOutput").Checked = True
                                   ' Four files are asked for in order: the invoice and delivery
                                   ' note of the slip with lines, then those of the empty slip. No
                                   ' answers the last question.
                                   Ui.AnswerFile(invoice)
                                   Ui.AnswerFile(delivery)
                                   Ui.AnswerFile(emptyInvoice)
                                   Ui.AnswerFile(emptyDelivery)
                                   Ui.Answer(DialogResult.No)
                                   Ui.Click(o, "BtnOutput")
                               End Sub)
                   Dim today = Date.Today.ToString("yyyy/MM/dd")
                   Using book As New XLWorkbook(invoice)
                       ' Header cells take the first line's fields: 取引日 2024/12/15, product,
                       ' quantity 3, price 1500 and amount 4500. 取引日1 and 取引日2 take each line's
                       ' invoice date, and 製品名1 takes the empty payment limit.
                       Assert.Equal({"2024/12/15", "りんご ※", "3", "1500", "4500", today, today, ""},
                                    {"表題", "件名", "請求No", "取引先会社名", "備考", "取引日1", "取引日2", "製品名1"}.Select(Function(n) Named(book, n)))
                   End Using
                   Using book As New XLWorkbook(delivery)
                       ' Here 備考1 and 備考2 take each line's delivery number.
                       Assert.Equal({"2024/12/15", "りんご ※", "3", "1500", "4500", today, today, "N-1", "N-1"},
                                    {"表題", "件名", "納品No", "取引先会社名", "請求元会社名", "取引日1", "取引日2", "備考1", "備考2"}.Select(Function(n) Named(book, n)))
                   End Using
                   For Each file In {emptyInvoice, emptyDelivery}
                       Using book As New XLWorkbook(file)
                           ' The empty slip leaves its header cells blank, yet 取引日1 still receives
                           ' today's date.
                           Assert.Equal({"", "", today}, {"表題", "件名", "取引日1"}.Select(Function(n) Named(book, n)))
                       End Using
                   Next
               End Sub)
    End Sub

    <Fact>
    Public Sub TotalSheetHoldsEveryListedSlipAndMovesTheTwentyNinthRowToANewSheet()
        Ui.Run(Sub()
                   SlipTests.Slips(5)
                   Dim view = Ui.Open(Of DataView)()
                   Dim total = Path.Combine(Ui.Folder, "total.xlsx")
                   ' The file is answered before the click, and No answers the question asked
                   ' after saving.
                   Ui.AnswerFile(total)
                   Ui.Answer(DialogResult.No)
                   Ui.Click(view, "BtnTotalPrint")
                   ' Each slip takes a header row, two lines and a row for each of the three rates.
                   Using book As New XLWorkbook(total)
                       Dim first = book.Worksheet("合計表_1")
                       ' Each of the five slips takes six rows, so slip 1 fills rows 1 to 6 and
                       ' slip 5's header lands on row 25.
                       Assert.Equal("山田商事 件名1", first.Cell("取引先1").GetString())
                       Assert.Equal("りんご ※", first.Cell("商品名2").GetString())
                       Assert.Equal("1500", first.Cell("単価2").GetString())
                       Assert.Equal(#12/15/2024#, first.Cell("取引日2").GetDateTime())
                       Assert.Equal("税額（8％対象）", first.Cell("LotNo5").GetString())
                       ' Row 5 is slip 1's 8 % tax row, 360 on 4500, and row 6 holds the 10 %
                       ' subtotal of 4690.
                       Assert.Equal("360", first.Cell("単価5").GetString())
                       Assert.Equal("4690", first.Cell("金額6").GetString())
                       Assert.Equal("山田商事 件名5", first.Cell("取引先25").GetString())
                       Dim second = book.Worksheet("合計表_2")
                       ' Slip 5 runs from row 25 to row 30. Rows 29 and 30 move to the second
                       ' sheet as rows 1 and 2, leaving row 3 empty.
                       Assert.Equal("税額（10％対象）", second.Cell("LotNo2").GetString())
                       Assert.Equal("", second.Cell("LotNo3").GetString())
                       ' The template sheet is gone from the output, and END is very hidden.
                       Assert.False(book.Worksheets.Contains("Template"))
                       Assert.Equal(XLWorksheetVisibility.VeryHidden, book.Worksheet("END").Visibility)
                   End Using
               End Sub)
    End Sub
End Class
