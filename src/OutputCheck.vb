Option Compare Text

Imports System.Data.SQLite
Imports ClosedXML.Excel

''' <summary>
''' A form that writes one Excel workbook per slip and per checked document type, invoice or
''' delivery note. Load fills two layout combos from ReportConfig. BtnOutput_Click then walks
''' DenpyoList and, for each document, copies a template, fills it from a joined slip query and a
''' TaxData query as directed by the reportoutpattern rows of the chosen layout, saves it, and
''' stamps a print date on the slip. The command and reader fields below are shared by the layout
''' loop and the date update, so each reader is closed and rerun in a fixed order.
''' </summary>
Public Class OutputCheck

    ''' <summary>
    ''' Slip numbers (DenpyouNo) to output. Each one gets its own file per checked document type, in
    ''' list order. With an empty list nothing is written and no prompt appears.
    ''' </summary>
    Public DenpyoList As New List(Of Integer)

    ''' <summary>
    ''' Kept as fields so the layout loop can close and rerun them between layout rows.
    ''' </summary>
    Public sqlCommandSei As SQLiteCommand
    ''' <summary>
    ''' Reader over the joined slip rows. After every layout row it is replaced with a new one, so
    ''' whichever reader this field holds at the end is the one the update step must close.
    ''' </summary>
    Public sqlReadSei As SQLiteDataReader
    ''' <summary>
    ''' Command for the current slip's TaxData query. The tax cases execute it again after each full
    ''' scan to get a fresh reader.
    ''' </summary>
    Public sqlCommandTax As SQLiteCommand
    ''' <summary>
    ''' Reader over the slip's TaxData rows. Each tax case reads it to the end and then swaps in a
    ''' new reader from sqlCommandTax, so the next tax case starts from the first row again.
    ''' </summary>
    Public sqlReadTax As SQLiteDataReader

    ''' <summary>
    ''' Fills both layout lists from ReportConfig and selects the first entry of each.
    ''' </summary>
    Private Sub OutputCheck_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' A fixed single border keeps the form at its designed size.
        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle

        ' Both layout queries run on objConnect, the same connection the output code uses, so it
        ' must already be open when the form loads.
        Dim sqlCmd As SQLiteCommand = objConnect.CreateCommand
        ' ReportType 0 rows fill the invoice layout list, ReportType 1 rows the delivery-note
        ' list.
        sqlCmd.CommandText = "Select * From ReportConfig 
                                  where ReportType = 0
                                  order by ReportNo asc "
        ' Rows come in ascending ReportNo order, so the lowest-numbered invoice layout is the
        ' first item and becomes the default choice.
        Dim sqlRead As SQLiteDataReader = sqlCmd.ExecuteReader
        While sqlRead.Read
            ' Item text is ReportNo:ReportName. The output code parses the number back from before
            ' the colon, so this format must stay.
            CmbSeiRepNo.Items.Add(sqlRead("ReportNo").ToString & ":" & sqlRead("ReportName").ToString)
        End While
        ' The combo needs at least one ReportConfig row of this type; with none, setting
        ' SelectedIndex to 0 throws.
        CmbSeiRepNo.SelectedIndex = 0
        ' The first reader is closed before the same variable is pointed at the reader of the
        ' second query.
        sqlRead.Close()

        ' A second command fetches the delivery-note layouts (ReportType 1), sorted the same way.
        Dim sqlCmd2 As SQLiteCommand = objConnect.CreateCommand
        sqlCmd2.CommandText = "Select * From ReportConfig 
                                  where ReportType = 1
                                  order by ReportNo asc "
        sqlRead = sqlCmd2.ExecuteReader
        While sqlRead.Read
            ' Items use the same ReportNo:ReportName form, which the delivery-note output parses
            ' back into a number.
            CmbNouRepNo.Items.Add(sqlRead("ReportNo").ToString & ":" & sqlRead("ReportName").ToString)
        End While
        ' As with the invoice list, this needs at least one ReportType 1 row, or the assignment
        ' throws.
        CmbNouRepNo.SelectedIndex = 0
        sqlRead.Close()

    End Sub

    ''' <summary>
    ''' Closing the form writes no file and stamps no print date.
    ''' </summary>
    Private Sub BtnBack_Click(sender As Object, e As EventArgs) Handles BtnBack.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' For each slip, fills the chosen template from the joined slip data using the layout rows of
    ''' the selected report. It then saves the file where the user picks and records the print date.
    ''' Afterwards it offers to open every file written.
    ''' </summary>
    Private Sub BtnOutput_Click(sender As Object, e As EventArgs) Handles BtnOutput.Click
        ' New commands are created on each click. Later steps replace them with fresh ones as each
        ' document is processed, so these objects only serve until the first replacement.
        sqlCommandSei = objConnect.CreateCommand
        sqlCommandTax = objConnect.CreateCommand

        ' These locals are set again at the top of each document block, so the invoice and
        ' delivery-note passes never depend on each other's values.
        Dim templateFile As String
        Dim sheetName As String
        Dim fileName As String
        Dim saveFile As SaveFileDialog

        ' Collects the full path of every workbook saved in this click, across all slips and in
        ' save order, for the open prompt at the end.
        Dim getOutputList As New List(Of String)

        ' Slips are handled one at a time in list order. Each slip can add zero, one or two paths
        ' to getOutputList, depending on the checkboxes and the dialogs.
        For Each denpyoNo As Integer In DenpyoList

            sqlCommandSei.Reset()
            sqlCommandTax.Reset()

            ' For each slip the invoice (if checked) comes before the delivery note, each with its
            ' own save dialog. Cancelling a dialog skips only that document.
            If ChkSeiOutput.Checked = True Then

                ' Only the bare template name is set here. fileName is overwritten later with the
                ' full path the user chooses, just before saving.
                templateFile = "SeikyuTemp.xlsx"
                sheetName = "Template"
                fileName = "請求書_" & denpyoNo.ToString

                ' Each document gets its own dialog, so the user is prompted once per file, e.g.
                ' two slips with both boxes checked give four prompts.
                saveFile = New SaveFileDialog
                ' The suggested name is document type, slip number and today's yyyyMMdd, e.g. slip
                ' 12 gives 請求書_12_ followed by eight digits.
                saveFile.FileName = fileName & "_" & Date.Today.Year.ToString("0000") & Date.Today.Month.ToString("00") & Date.Today.Day.ToString("00")
                ' Only .xlsx is offered, which matches the format the workbook is saved in.
                saveFile.Filter = "XLSXファイル(*.xlsx)|*.xlsx"
                saveFile.FilterIndex = 1
                saveFile.Title = "保存先のファイルを選択してください"
                ' The relative template path below needs the working folder kept.
                saveFile.RestoreDirectory = True

                ' Any result other than OK, such as Cancel, leaves this document unwritten and its
                ' print date unchanged. The delivery-note block for the same slip still runs.
                If saveFile.ShowDialog = DialogResult.OK Then

                    ' Leaving here also skips the remaining slips and the open prompt. Files saved
                    ' for earlier slips stay on disk.
                    If ExcelUsingCheck(saveFile.FileName) = True Then
                        ' The message names the blocked path and asks the user to close the file
                        ' and print again.
                        MsgBox(saveFile.FileName & "は" & vbCrLf &
                               "使用中のため、上書きできません。" & vbCrLf &
                               "ファイルを閉じるなどしてから再度印刷してください。",, "出力エラー")
                        Exit Sub
                    End If

                    ' The template is opened from a relative path, so it is looked up in the
                    ' current working directory.
                    Using wb As New XLWorkbook(templateFile)
                        ' The template must contain a sheet named Template; every value is written
                        ' to that sheet.
                        Dim Wsheet = wb.Worksheet(sheetName)

                        ' The LEFT joins give at least one row for an existing slip: one for each
                        ' combination of matching MeisaiData, SeikyuData and MyCompanyMaster rows.
                        ' MyCompanyMaster has no ON condition, so its columns are attached to
                        ' every row. The lot price is aliased LotUnitPrice so it can be read apart
                        ' from UnitPrice.
                        sqlCommandSei.CommandText = "Select *,LotMaster.UnitPrice as LotUnitPrice From DenpyouData 
                                      LEFT OUTER Join ClientMaster ON DenpyouData.CompanyNo = ClientMaster.CompanyNo
                                      LEFT OUTER Join MeisaiData ON  DenpyouData.DenpyouNo = MeisaiData.DenpyouNo
                                      LEFT OUTER Join SeikyuData On DenpyouData.DenpyouNo = SeikyuData.DenpyouNo
                                      LEFT OUTER join ProductMaster ON MeisaiData.ProductNo = ProductMaster.ProductNo
                                      LEFT OUTER join LotMaster ON MeisaiData.LotNo = LotMaster.LotNo
                                      LEFT OUTER JOIN MyCompanyMaster
                                      Where DenpyouData.DenpyouNo = @DENPYONO"
                        ' The slip number is passed as a parameter, not joined into the SQL text.
                        sqlCommandSei.Parameters.Add(New SQLiteParameter("@DENPYONO", denpyoNo))
                        ' This reader starts before the slip's first joined row. A Detail 0 case
                        ' reads the next row from it, while a Detail 1 case and the last-row cases
                        ' read it to the end. Example: a slip with three MeisaiData lines, one
                        ' SeikyuData row and one MyCompanyMaster row gives three joined rows.
                        sqlReadSei = sqlCommandSei.ExecuteReader

                        sqlCommandTax.CommandText = "Select * From TaxData
                                      Where DenpyouNo = @DENPYONO"
                        sqlCommandTax.Parameters.Add(New SQLiteParameter("@DENPYONO", denpyoNo))
                        ' The tax reader is opened up front, but only the tax cases read it. Each
                        ' of them scans it in full.
                        sqlReadTax = sqlCommandTax.ExecuteReader

                        ' d is the line suffix for detail cells: the first joined row goes to
                        ' CellName1, the second to CellName2, and so on up to the number of joined
                        ' rows.
                        Dim d As Integer

                        d = 1

                        ' The layout rows decide which template cell receives which value. Here
                        ' they are selected for the report number chosen in CmbSeiRepNo.
                        Dim sqlCmd As SQLiteCommand = objConnect.CreateCommand
                        sqlCmd.CommandText = "select * 
                                                  from reportoutpattern 
                                                  where ReportNo = @REPNO
                                                  order by ReportNo asc"
                        ' The report number is the text before the first colon of the selected
                        ' item, which Load builds as ReportNo:ReportName, e.g. "2:Standard" gives
                        ' 2. Text without a colon makes Substring throw.
                        sqlCmd.Parameters.Add(New SQLiteParameter("@REPNO", Integer.Parse(CmbSeiRepNo.Text.Substring(0, CmbSeiRepNo.Text.IndexOf(":")))))
                        ' This reader stays open for the whole layout loop, while the slip and tax
                        ' readers are closed and rerun on the same connection.
                        Dim sqlRead As SQLiteDataReader = sqlCmd.ExecuteReader

                        ' flag records whether the current layout row's name was found among the
                        ' workbook's defined names.
                        Dim flag As Boolean

                        ' Each layout row is handled in three steps: check that its name exists in
                        ' the template, write its value, then rewind the slip reader for the next
                        ' row.
                        While sqlRead.Read

                            ' Reset for every layout row, so a match found for an earlier row
                            ' cannot let a later, missing name through.
                            flag = False
                            ' Only names defined on the workbook are searched.
                            For Each namedRange In wb.NamedRanges
                                ' A Detail 0 layout row must match a defined name exactly. A
                                ' Detail 1 row needs its first line defined as CellName followed
                                ' by 1, e.g. CellName "Qty" needs the name "Qty1". Under Option
                                ' Compare Text these = tests ignore case.
                                If sqlRead("Detail") = 0 AndAlso sqlRead("CellName") = namedRange.Name Then
                                    flag = True
                                    Exit For
                                ElseIf sqlRead("Detail") = 1 AndAlso sqlRead("CellName") & 1 = namedRange.Name Then
                                    flag = True
                                    Exit For
                                End If
                            Next

                            ' A missing name ends the whole run. This workbook is not saved, no
                            ' print date is written, the remaining slips are skipped, and files
                            ' already saved are not offered for opening.
                            If flag = False Then
                                ' The message quotes the missing CellName and points the user to
                                ' the report customization settings.
                                MsgBox("セル名称『" & sqlRead("CellName") & "』は存在しません。帳票カスタマイズ設定を見直してください。")
                                ' Exit Sub leaves through the Using block, so the workbook is
                                ' disposed here without being saved.
                                Exit Sub
                            End If

                            ' Attribute 0 writes OutPut as fixed text. Any other value treats
                            ' OutPut as a field name matched by the cases below, ignoring case
                            ' under Option Compare Text. A name with no case writes nothing.
                            If sqlRead("Attribute") = 0 Then
                                ' Fixed text always goes to the cell named exactly CellName, even
                                ' when the layout row is marked Detail 1, e.g. CellName Title with
                                ' OutPut text X writes X into the cell named Title.
                                Wsheet.Cell(sqlRead("CellName").ToString).Value = sqlRead("OutPut").ToString
                            Else
                                ' Each case maps one label to a column of the joined slip rows or
                                ' of TaxData. Some cases branch on Detail, while the total, tax
                                ' and own-company cases write only to CellName itself.
                                Select Case sqlRead("Output").ToString

                                    Case "取引日"

                                        ' Detail 0 takes the value from the first joined row only.
                                        ' A null TradingDay leaves the template cell as it was.
                                        If sqlRead("Detail") = 0 Then
                                            ' The slip must yield at least one joined row here.
                                            ' Any existing DenpyouData row for the slip gives one
                                            ' through the LEFT joins.
                                            sqlReadSei.Read
                                            If IsDBNull(sqlReadSei("TradingDay")) = False Then
                                                ' Mid counts from 1, so Mid(v, 5, 2) takes
                                                ' characters 5 and 6, the month of a yyyyMMdd
                                                ' string, while Left and Right take the year and
                                                ' day.
                                                Wsheet.Cell(sqlRead("CellName").ToString).Value = Strings.Left(sqlReadSei("TradingDay"), 4) & "年" & Mid(sqlReadSei("TradingDay"), 5, 2) & "月" & Strings.Right(sqlReadSei("TradingDay"), 2) & "日"
                                            End If
                                        Else
                                            ' d restarts at 1, so this field's lines begin at
                                            ' CellName1 whatever an earlier layout row left in d.
                                            d = 1
                                            While sqlReadSei.Read
                                                If IsDBNull(sqlReadSei("TradingDay")) = False Then
                                                    ' Dates are stored as yyyyMMdd text. Characters 1-4,
                                                    ' 5-6 and the last two become year, month and day,
                                                    ' so yyyyMMdd prints as yyyy年MM月dd日.
                                                    Wsheet.Cell(sqlRead("CellName").ToString & d).Value = Strings.Left(sqlReadSei("TradingDay"), 4) & "年" & Mid(sqlReadSei("TradingDay"), 5, 2) & "月" & Strings.Right(sqlReadSei("TradingDay"), 2) & "日"
                                                End If
                                                ' d advances even when the date is null, which keeps
                                                ' each value on its own row's line: a null in row 2
                                                ' leaves CellName2 untouched while row 3 still goes
                                                ' to CellName3.
                                                d += 1
                                            End While
                                        End If

                                    Case "製品名"

                                        If sqlRead("Detail") = 0 Then
                                            sqlReadSei.Read
                                            ' ProductName comes through MeisaiData.ProductNo, so
                                            ' the header form shows the product of the first
                                            ' joined line only.
                                            Wsheet.Cell(sqlRead("CellName").ToString).Value = sqlReadSei("ProductName")
                                            ' SalesTaxRateNo 1 is the rate labelled 8% in the tax
                                            ' cases below, so ※ marks those items.
                                            If IsDBNull(sqlReadSei("SalesTaxRateNo")) = False Then
                                                If sqlReadSei("SalesTaxRateNo") = 1 Then
                                                    ' += appends a space and ※ to the name just written,
                                                    ' e.g. a product named X becomes X ※.
                                                    Wsheet.Cell(sqlRead("CellName").ToString).Value += " ※"
                                                End If
                                            End If
                                        Else
                                            d = 1
                                            While sqlReadSei.Read
                                                ' The nth joined row's product name is written to
                                                ' CellName followed by n.
                                                Wsheet.Cell(sqlRead("CellName").ToString & d).Value = sqlReadSei("ProductName")
                                                ' The null check comes first so a row without a rate
                                                ' is left unmarked.
                                                If IsDBNull(sqlReadSei("SalesTaxRateNo")) = False Then
                                                    If sqlReadSei("SalesTaxRateNo") = 1 Then
                                                        Wsheet.Cell(sqlRead("CellName").ToString & d).Value += " ※"
                                                    End If
                                                End If
                                                ' Every row is counted, marked or not, so the
                                                ' product name lands on the same line number as that
                                                ' row's quantity, price and other detail fields.
                                                d += 1
                                            End While
                                        End If

                                    Case "数量"

                                        If sqlRead("Detail") = 0 Then
                                            sqlReadSei.Read
                                            ' The header form writes the quantity of the first
                                            ' joined line only.
                                            Wsheet.Cell(sqlRead("CellName").ToString).Value = sqlReadSei("Quantity")
                                        Else
                                            d = 1
                                            While sqlReadSei.Read
                                                ' The nth row's quantity goes to CellName followed
                                                ' by n, e.g. three lines fill Qty1, Qty2 and Qty3
                                                ' when CellName is Qty.
                                                Wsheet.Cell(sqlRead("CellName").ToString & d).Value = sqlReadSei("Quantity")
                                                d += 1
                                            End While
                                        End If

                                    Case "単価"

                                        If sqlRead("Detail") = 0 Then
                                            sqlReadSei.Read
                                            ' The header form makes the same lot-first choice as
                                            ' the detail lines below, but for the first joined row
                                            ' only.
                                            If IsDBNull(sqlReadSei("LotUnitPrice")) = False Then
                                                Wsheet.Cell(sqlRead("CellName").ToString).Value = sqlReadSei("LotUnitPrice")
                                            Else
                                                Wsheet.Cell(sqlRead("CellName").ToString).Value = sqlReadSei("UnitPrice")
                                            End If
                                        Else
                                            d = 1
                                            While sqlReadSei.Read
                                                ' The lot's price wins. The plain UnitPrice is used
                                                ' when LotUnitPrice is null, i.e. no lot matched or
                                                ' the lot has no price.
                                                If IsDBNull(sqlReadSei("LotUnitPrice")) = False Then
                                                    Wsheet.Cell(sqlRead("CellName").ToString & d).Value = sqlReadSei("LotUnitPrice")
                                                Else
                                                    Wsheet.Cell(sqlRead("CellName").ToString & d).Value = sqlReadSei("UnitPrice")
                                                End If
                                                d += 1
                                            End While
                                        End If

                                    Case "金額"

                                        If sqlRead("Detail") = 0 Then
                                            sqlReadSei.Read
                                            ' Price is written as stored. Nothing here multiplies
                                            ' quantity by unit price.
                                            Wsheet.Cell(sqlRead("CellName").ToString).Value = sqlReadSei("Price")
                                        Else
                                            d = 1
                                            While sqlReadSei.Read
                                                Wsheet.Cell(sqlRead("CellName").ToString & d).Value = sqlReadSei("Price")
                                                d += 1
                                            End While
                                        End If

                                    Case "取引先会社名"

                                        If sqlRead("Detail") = 0 Then
                                            ' Header fields read one row and take their value from
                                            ' it.
                                            sqlReadSei.Read
                                            ' CompanyName comes from ClientMaster, matched on the
                                            ' slip's CompanyNo, so it is the same on every joined
                                            ' row of the slip.
                                            Wsheet.Cell(sqlRead("CellName").ToString).Value = sqlReadSei("CompanyName")
                                        Else
                                            d = 1
                                            While sqlReadSei.Read
                                                ' As a detail field the same client name is repeated
                                                ' on every line, from CompanyName1 up to the number
                                                ' of joined rows.
                                                Wsheet.Cell(sqlRead("CellName").ToString & d).Value = sqlReadSei("CompanyName")
                                                d += 1
                                            End While
                                        End If

                                    Case "取引先担当者名"

                                        If sqlRead("Detail") = 0 Then
                                            sqlReadSei.Read
                                            Wsheet.Cell(sqlRead("CellName").ToString).Value = sqlReadSei("Staff")
                                        Else
                                            d = 1
                                            While sqlReadSei.Read
                                                Wsheet.Cell(sqlRead("CellName").ToString & d).Value = sqlReadSei("Staff")
                                                d += 1
                                            End While
                                        End If

                                    Case "請求No"

                                        If sqlRead("Detail") = 0 Then
                                            sqlReadSei.Read
                                            ' SeikyuNo comes from SeikyuData. With no SeikyuData
                                            ' row for the slip, the LEFT join gives null here.
                                            Wsheet.Cell(sqlRead("CellName").ToString).Value = sqlReadSei("SeikyuNo")
                                        Else
                                            d = 1
                                            While sqlReadSei.Read
                                                Wsheet.Cell(sqlRead("CellName").ToString & d).Value = sqlReadSei("SeikyuNo")
                                                d += 1
                                            End While
                                        End If

                                    Case "請求日"

                                        If sqlRead("Detail") = 0 Then
                                            sqlReadSei.Read
                                            ' A null SeikyuDate, as when the slip has no
                                            ' SeikyuData row, leaves the cell as the template had
                                            ' it.
                                            If IsDBNull(sqlReadSei("SeikyuDate")) = False Then
                                                Wsheet.Cell(sqlRead("CellName").ToString).Value = Strings.Left(sqlReadSei("SeikyuDate"), 4) & "年" & Mid(sqlReadSei("SeikyuDate"), 5, 2) & "月" & Strings.Right(sqlReadSei("SeikyuDate"), 2) & "日"
                                            End If
                                        Else
                                            d = 1
                                            While sqlReadSei.Read
                                                If IsDBNull(sqlReadSei("SeikyuDate")) = False Then
                                                    Wsheet.Cell(sqlRead("CellName").ToString & d).Value = Strings.Left(sqlReadSei("SeikyuDate"), 4) & "年" & Mid(sqlReadSei("SeikyuDate"), 5, 2) & "月" & Strings.Right(sqlReadSei("SeikyuDate"), 2) & "日"
                                                End If
                                                d += 1
                                            End While
                                        End If

                                    Case "件名"

                                        If sqlRead("Detail") = 0 Then
                                            sqlReadSei.Read
                                            Wsheet.Cell(sqlRead("CellName").ToString).Value = sqlReadSei("Title")
                                        Else
                                            d = 1
                                            While sqlReadSei.Read
                                                Wsheet.Cell(sqlRead("CellName").ToString & d).Value = sqlReadSei("Title")
                                                d += 1
                                            End While
                                        End If

                                    Case "支払期限"

                                        If sqlRead("Detail") = 0 Then
                                            sqlReadSei.Read
                                            ' A null PayLimit is skipped in the same way, leaving
                                            ' the template's content in place.
                                            If IsDBNull(sqlReadSei("PayLimit")) = False Then
                                                Wsheet.Cell(sqlRead("CellName").ToString).Value = Strings.Left(sqlReadSei("PayLimit"), 4) & "年" & Mid(sqlReadSei("PayLimit"), 5, 2) & "月" & Strings.Right(sqlReadSei("PayLimit"), 2) & "日"
                                            End If
                                        Else
                                            d = 1
                                            While sqlReadSei.Read
                                                ' A null PayLimit on one row skips only that line. d
                                                ' still moves on, so later lines keep their
                                                ' positions.
                                                If IsDBNull(sqlReadSei("PayLimit")) = False Then
                                                    Wsheet.Cell(sqlRead("CellName").ToString & d).Value = Strings.Left(sqlReadSei("PayLimit"), 4) & "年" & Mid(sqlReadSei("PayLimit"), 5, 2) & "月" & Strings.Right(sqlReadSei("PayLimit"), 2) & "日"
                                                End If
                                                d += 1
                                            End While
                                        End If

                                    Case "備考"

                                        ' Every joined row writes the same cell, so only the last
                                        ' row decides the result. Its Note stays, with 修正済 on a
                                        ' new line when that row's FixedFlag is 1.
                                        While sqlReadSei.Read
                                            Wsheet.Cell(sqlRead("CellName").ToString).Value = sqlReadSei("Note")
                                            ' FixedFlag is checked for null before it is compared,
                                            ' so a row without a flag gets no 修正済 line.
                                            If IsDBNull(sqlReadSei("FixedFlag")) = False Then
                                                If sqlReadSei("FixedFlag") = 1 Then
                                                    Wsheet.Cell(sqlRead("CellName").ToString).Value += vbCrLf & "修正済"
                                                End If
                                            End If
                                        End While

                                    Case "小計(税率0％)"

                                        While sqlReadTax.Read
                                            If sqlReadTax("SalesTaxRateNo") = 0 Then
                                                ' SubTotalTax is TaxData's per-rate subtotal. The
                                                ' cell is always the plain CellName, whatever the
                                                ' layout row's Detail says.
                                                Wsheet.Cell(sqlRead("CellName").ToString).Value = sqlReadTax("SubTotalTax")
                                            End If
                                        End While
                                        ' TaxData is scanned to the end for the matching rate, so
                                        ' the reader is run again for the next tax row of the
                                        ' layout. Rate numbers follow the case labels: 0 is 0%, 1
                                        ' is 8%, 2 is 10%. If several rows share a rate the last
                                        ' one stays; if none match, the template cell keeps its
                                        ' contents.
                                        sqlReadTax.Close()
                                        ' Executing sqlCommandTax again gives a new reader that
                                        ' starts from the first TaxData row, ready for the next
                                        ' tax case in the layout.
                                        sqlReadTax = sqlCommandTax.ExecuteReader

                                    Case "小計(税率8％)"

                                        While sqlReadTax.Read
                                            If sqlReadTax("SalesTaxRateNo") = 1 Then
                                                Wsheet.Cell(sqlRead("CellName").ToString).Value = sqlReadTax("SubTotalTax")
                                            End If
                                        End While
                                        sqlReadTax.Close()
                                        sqlReadTax = sqlCommandTax.ExecuteReader

                                    Case "小計(税率10％)"

                                        While sqlReadTax.Read
                                            If sqlReadTax("SalesTaxRateNo") = 2 Then
                                                Wsheet.Cell(sqlRead("CellName").ToString).Value = sqlReadTax("SubTotalTax")
                                            End If
                                        End While
                                        sqlReadTax.Close()
                                        sqlReadTax = sqlCommandTax.ExecuteReader

                                    ' Tax amounts are taken from TaxTotalTax in the same TaxData
                                    ' rows, matched by the same rate numbers as the subtotals.
                                    Case "税額(税率0％)"

                                        While sqlReadTax.Read
                                            If sqlReadTax("SalesTaxRateNo") = 0 Then
                                                Wsheet.Cell(sqlRead("CellName").ToString).Value = sqlReadTax("TaxTotalTax")
                                            End If
                                        End While
                                        sqlReadTax.Close()
                                        sqlReadTax = sqlCommandTax.ExecuteReader

                                    ' The 10% tax case comes before the 8% one here. Case order
                                    ' has no effect, because each label matches only itself.
                                    Case "税額(税率10％)"

                                        While sqlReadTax.Read
                                            If sqlReadTax("SalesTaxRateNo") = 2 Then
                                                Wsheet.Cell(sqlRead("CellName").ToString).Value = sqlReadTax("TaxTotalTax")
                                            End If
                                        End While
                                        sqlReadTax.Close()
                                        sqlReadTax = sqlCommandTax.ExecuteReader

                                    Case "税額(税率8％)"

                                        While sqlReadTax.Read
                                            If sqlReadTax("SalesTaxRateNo") = 1 Then
                                                Wsheet.Cell(sqlRead("CellName").ToString).Value = sqlReadTax("TaxTotalTax")
                                            End If
                                        End While
                                        sqlReadTax.Close()
                                        sqlReadTax = sqlCommandTax.ExecuteReader

                                    Case "小計"

                                        ' Totals and own-company fields write one cell once per
                                        ' joined row; the last row's value remains.
                                        While sqlReadSei.Read
                                            ' Each pass overwrites the same cell, e.g. with three
                                            ' joined rows the third row's SubTotal is what
                                            ' remains.
                                            Wsheet.Cell(sqlRead("CellName").ToString).Value = sqlReadSei("SubTotal")
                                        End While

                                    Case "税額"

                                        While sqlReadSei.Read
                                            Wsheet.Cell(sqlRead("CellName").ToString).Value = sqlReadSei("TaxTotal")
                                        End While

                                    Case "合計金額"

                                        While sqlReadSei.Read
                                            Wsheet.Cell(sqlRead("CellName").ToString).Value = sqlReadSei("Total")
                                        End While

                                    Case "請求元会社名"

                                        While sqlReadSei.Read
                                            ' MyCompanyName and the other My… columns come from
                                            ' MyCompanyMaster. With one MyCompanyMaster row they
                                            ' are the same on every joined row, so the last-row
                                            ' rule gives that row's values.
                                            Wsheet.Cell(sqlRead("CellName").ToString).Value = sqlReadSei("MyCompanyName")
                                        End While

                                    Case "適格請求書発行事業者番号"

                                        While sqlReadSei.Read
                                            ' InvoiceNumber is written as stored and follows the
                                            ' same last-row rule as the other own-company fields.
                                            Wsheet.Cell(sqlRead("CellName").ToString).Value = sqlReadSei("InvoiceNumber")
                                        End While

                                    Case "自社郵便番号"

                                        While sqlReadSei.Read
                                            Wsheet.Cell(sqlRead("CellName").ToString).Value = sqlReadSei("MyPostalCode")
                                        End While

                                    Case "自社住所"

                                        While sqlReadSei.Read
                                            Wsheet.Cell(sqlRead("CellName").ToString).Value = sqlReadSei("MyAddress")
                                        End While

                                    Case "自社電話番号"

                                        While sqlReadSei.Read
                                            Wsheet.Cell(sqlRead("CellName").ToString).Value = sqlReadSei("MyPhoneNumber")
                                        End While

                                    Case "自社FAX番号"

                                        While sqlReadSei.Read
                                            Wsheet.Cell(sqlRead("CellName").ToString).Value = sqlReadSei("MyFaxNumber")
                                        End While

                                    Case "自社メールアドレス"

                                        While sqlReadSei.Read
                                            Wsheet.Cell(sqlRead("CellName").ToString).Value = sqlReadSei("MyEmailAddress")
                                        End While

                                    Case "自社担当者"

                                        While sqlReadSei.Read
                                            Wsheet.Cell(sqlRead("CellName").ToString).Value = sqlReadSei("MyStaff")
                                        End While

                                End Select
                            End If
                            ' The join reader is closed and run again after every layout row
                            ' because the detail cases read it to the end. This puts the next
                            ' layout row back before the first record of the slip.
                            sqlReadSei.Close()
                            sqlReadSei = sqlCommandSei.ExecuteReader
                        End While
                        ' The layout reader is finished here. The slip reader opened by the last
                        ' rewind is still open and is closed below, before the update runs.
                        sqlRead.Close()

                        ' The path goes on the open list only after SaveAs returns, so the list
                        ' holds only files actually written. Output goes to the chosen path, not
                        ' to the template.
                        fileName = saveFile.FileName
                        wb.SaveAs(fileName)
                        getOutputList.Add(fileName)

                        ' A fresh command is used for the update so the SELECT text and its
                        ' parameter are not carried over.
                        sqlCommandSei = objConnect.CreateCommand
                        ' The print date is set on the slip's DenpyouData row, the same row the
                        ' join query started from.
                        sqlCommandSei.CommandText = "Update DenpyouData 
                                                  Set SeikyuPrintDate = @TODAY
                                                  Where DenpyouData.DenpyouNo = @DENPYONO"
                        ' Both parameters are bound by name, so the order in which they are added
                        ' does not matter.
                        sqlCommandSei.Parameters.Add(New SQLiteParameter("@DENPYONO", denpyoNo))
                        ' Today as yyyyMMdd text, the same eight-character form the date cells are
                        ' cut from.
                        sqlCommandSei.Parameters.Add(New SQLiteParameter("@TODAY", Date.Today.Year.ToString("0000") & Date.Today.Month.ToString("00") & Date.Today.Day.ToString("00")))
                        ' This closes the slip reader left open by the last layout row, before the
                        ' UPDATE runs on the same connection.
                        sqlReadSei.Close()
                        ' ExecuteReader runs the UPDATE and the reader it returns has no rows. The
                        ' print date is written only after the file was saved.
                        sqlReadSei = sqlCommandSei.ExecuteReader
                        ' The empty reader from the UPDATE is closed straight away.
                        sqlReadSei.Close()
                        ' The tax reader is closed, so the slip's last open reader is released
                        ' before the next block reuses sqlCommandTax.
                        sqlReadTax.Close()

                    End Using
                End If
            End If

            ' The delivery-note block runs after the invoice block for the same slip and works the
            ' same way. It differs in template, query, layout list, a few field cases and the date
            ' column it stamps.
            If ChkNouOutput.Checked = True Then

                ' Like the invoice template, this name has no folder, so it is read from the
                ' current working directory.
                templateFile = "NouhinTemp.xlsx"
                sheetName = "Template"
                ' Slip 12 gives 納品書_12, the start of the suggested save name.
                fileName = "納品書_" & denpyoNo.ToString

                saveFile = New SaveFileDialog
                saveFile.FileName = fileName & "_" & Date.Today.Year.ToString("0000") & Date.Today.Month.ToString("00") & Date.Today.Day.ToString("00")
                saveFile.Filter = "XLSXファイル(*.xlsx)|*.xlsx"
                saveFile.FilterIndex = 1
                saveFile.Title = "保存先のファイルを選択してください"
                ' The relative template path below needs the working folder kept.
                saveFile.RestoreDirectory = True

                If saveFile.ShowDialog = DialogResult.OK Then

                    ' This in-use check also ends the whole run, skipping later slips and the open
                    ' prompt. An invoice already saved for this slip stays on disk.
                    If ExcelUsingCheck(saveFile.FileName) = True Then
                        MsgBox(saveFile.FileName & "は" & vbCrLf &
                               "使用中のため、上書きできません。" & vbCrLf &
                               "ファイルを閉じるなどしてから再度印刷してください。",, "出力エラー")
                        Exit Sub
                    End If

                    ' Each document opens its own workbook instance, so values written for the
                    ' invoice never reach the delivery note.
                    Using wb As New XLWorkbook(templateFile)
                        Dim Wsheet = wb.Worksheet(sheetName)

                        ' A fresh command replaces the one the invoice update left behind, so that
                        ' UPDATE text and its parameters are not carried into this query.
                        sqlCommandSei = objConnect.CreateCommand
                        ' Same as the invoice query, but joins NouhinData, which supplies NouhinNo
                        ' and NouhinDate.
                        sqlCommandSei.CommandText = "Select *,LotMaster.UnitPrice as LotUnitPrice From DenpyouData 
                                      LEFT OUTER Join ClientMaster ON DenpyouData.CompanyNo = ClientMaster.CompanyNo 
                                      LEFT OUTER Join MeisaiData ON  DenpyouData.DenpyouNo = MeisaiData.DenpyouNo 
                                      LEFT OUTER Join NouhinData On DenpyouData.DenpyouNo = NouhinData.DenpyouNo
                                      LEFT OUTER join ProductMaster ON MeisaiData.ProductNo = ProductMaster.ProductNo
                                      LEFT OUTER join LotMaster ON MeisaiData.LotNo = LotMaster.LotNo
                                      LEFT OUTER JOIN MyCompanyMaster
                                      Where DenpyouData.DenpyouNo = @DENPYONO"
                        sqlCommandSei.Parameters.Add(New SQLiteParameter("@DENPYONO", denpyoNo))
                        ' Reader over the delivery-note join for this slip, shared with the layout
                        ' loop just as in the invoice block.
                        sqlReadSei = sqlCommandSei.ExecuteReader

                        ' The tax command is also created fresh, so it holds only this slip's
                        ' parameter.
                        sqlCommandTax = objConnect.CreateCommand
                        sqlCommandTax.CommandText = "Select * From TaxData
                                      Where DenpyouNo = @DENPYONO"
                        sqlCommandTax.Parameters.Add(New SQLiteParameter("@DENPYONO", denpyoNo))
                        sqlReadTax = sqlCommandTax.ExecuteReader

                        Dim d As Integer

                        ' d starts at 1 for the first detail line of this document. Each detail
                        ' case sets it back to 1 anyway.
                        d = 1


                        ' The delivery-note layout rows come from the same reportoutpattern table,
                        ' selected by the number parsed from CmbNouRepNo.
                        Dim sqlCmd As SQLiteCommand = objConnect.CreateCommand
                        sqlCmd.CommandText = "select * 
                                                  from reportoutpattern 
                                                  where ReportNo = @REPNO
                                                  order by ReportNo asc"
                        ' Same colon rule as the invoice layout number.
                        sqlCmd.Parameters.Add(New SQLiteParameter("@REPNO", Integer.Parse(CmbNouRepNo.Text.Substring(0, CmbNouRepNo.Text.IndexOf(":")))))
                        Dim sqlRead As SQLiteDataReader = sqlCmd.ExecuteReader

                        Dim flag As Boolean

                        ' Each layout row is applied as for the invoice: name check, write, then
                        ' rewind of the slip reader.
                        While sqlRead.Read

                            flag = False
                            For Each namedRange In wb.NamedRanges
                                If sqlRead("Detail") = 0 AndAlso sqlRead("CellName") = namedRange.Name Then
                                    flag = True
                                    Exit For
                                ElseIf sqlRead("Detail") = 1 AndAlso sqlRead("CellName") & 1 = namedRange.Name Then
                                    flag = True
                                    Exit For
                                End If
                            Next

                            If flag = False Then
                                ' A missing name stops the run here too. An invoice already saved
                                ' for this slip stays on disk and is not offered for opening.
                                MsgBox("セル名称『" & sqlRead("CellName") & "』は存在しません。帳票カスタマイズ設定を見直してください。")
                                Exit Sub
                            End If

                            If sqlRead("Attribute") = 0 Then
                                ' Fixed text goes to the cell named CellName, as in the invoice
                                ' layout.
                                Wsheet.Cell(sqlRead("CellName").ToString).Value = sqlRead("OutPut").ToString
                            Else
                                ' The cases mirror the invoice ones, except that 請求No, 請求日 and
                                ' 支払期限 have no case here, so such layout rows write nothing on a
                                ' delivery note.
                                Select Case sqlRead("Output").ToString

                                    Case "取引日"

                                        If sqlRead("Detail") = 0 Then
                                            sqlReadSei.Read
                                            If IsDBNull(sqlReadSei("TradingDay")) = False Then
                                                Wsheet.Cell(sqlRead("CellName").ToString).Value = Strings.Left(sqlReadSei("TradingDay"), 4) & "年" & Mid(sqlReadSei("TradingDay"), 5, 2) & "月" & Strings.Right(sqlReadSei("TradingDay"), 2) & "日"
                                            End If
                                        Else
                                            d = 1
                                            While sqlReadSei.Read
                                                If IsDBNull(sqlReadSei("TradingDay")) = False Then
                                                    ' The same yyyyMMdd slicing as on the invoice,
                                                    ' written to CellName followed by the line number.
                                                    Wsheet.Cell(sqlRead("CellName").ToString & d).Value = Strings.Left(sqlReadSei("TradingDay"), 4) & "年" & Mid(sqlReadSei("TradingDay"), 5, 2) & "月" & Strings.Right(sqlReadSei("TradingDay"), 2) & "日"
                                                End If
                                                d += 1
                                            End While
                                        End If

                                    Case "製品名"

                                        If sqlRead("Detail") = 0 Then
                                            sqlReadSei.Read
                                            Wsheet.Cell(sqlRead("CellName").ToString).Value = sqlReadSei("ProductName")
                                            If IsDBNull(sqlReadSei("SalesTaxRateNo")) = False Then
                                                ' The ※ mark for SalesTaxRateNo 1 works as on the
                                                ' invoice.
                                                If sqlReadSei("SalesTaxRateNo") = 1 Then
                                                    Wsheet.Cell(sqlRead("CellName").ToString).Value += " ※"
                                                End If
                                            End If
                                        Else
                                            d = 1
                                            While sqlReadSei.Read
                                                Wsheet.Cell(sqlRead("CellName").ToString & d).Value = sqlReadSei("ProductName")
                                                If IsDBNull(sqlReadSei("SalesTaxRateNo")) = False Then
                                                    If sqlReadSei("SalesTaxRateNo") = 1 Then
                                                        Wsheet.Cell(sqlRead("CellName").ToString & d).Value += " ※"
                                                    End If
                                                End If
                                                d += 1
                                            End While
                                        End If

                                    Case "数量"

                                        If sqlRead("Detail") = 0 Then
                                            sqlReadSei.Read
                                            Wsheet.Cell(sqlRead("CellName").ToString).Value = sqlReadSei("Quantity")
                                        Else
                                            d = 1
                                            While sqlReadSei.Read
                                                ' The nth joined row's quantity goes to CellName
                                                ' followed by n, as on the invoice.
                                                Wsheet.Cell(sqlRead("CellName").ToString & d).Value = sqlReadSei("Quantity")
                                                d += 1
                                            End While
                                        End If

                                    Case "単価"

                                        If sqlRead("Detail") = 0 Then
                                            sqlReadSei.Read
                                            ' The unit price again prefers the lot's price over
                                            ' the plain UnitPrice of the same row.
                                            If IsDBNull(sqlReadSei("LotUnitPrice")) = False Then
                                                Wsheet.Cell(sqlRead("CellName").ToString).Value = sqlReadSei("LotUnitPrice")
                                            Else
                                                Wsheet.Cell(sqlRead("CellName").ToString).Value = sqlReadSei("UnitPrice")
                                            End If
                                        Else
                                            d = 1
                                            While sqlReadSei.Read
                                                If IsDBNull(sqlReadSei("LotUnitPrice")) = False Then
                                                    Wsheet.Cell(sqlRead("CellName").ToString & d).Value = sqlReadSei("LotUnitPrice")
                                                Else
                                                    Wsheet.Cell(sqlRead("CellName").ToString & d).Value = sqlReadSei("UnitPrice")
                                                End If
                                                d += 1
                                            End While
                                        End If

                                    Case "金額"

                                        If sqlRead("Detail") = 0 Then
                                            sqlReadSei.Read
                                            ' Price is copied as stored, with no calculation.
                                            Wsheet.Cell(sqlRead("CellName").ToString).Value = sqlReadSei("Price")
                                        Else
                                            d = 1
                                            While sqlReadSei.Read
                                                Wsheet.Cell(sqlRead("CellName").ToString & d).Value = sqlReadSei("Price")
                                                d += 1
                                            End While
                                        End If

                                    Case "取引先会社名"

                                        If sqlRead("Detail") = 0 Then
                                            sqlReadSei.Read
                                            ' The client name comes from ClientMaster through the
                                            ' slip's CompanyNo, the same on every joined row.
                                            Wsheet.Cell(sqlRead("CellName").ToString).Value = sqlReadSei("CompanyName")
                                        Else
                                            d = 1
                                            While sqlReadSei.Read
                                                Wsheet.Cell(sqlRead("CellName").ToString & d).Value = sqlReadSei("CompanyName")
                                                d += 1
                                            End While
                                        End If

                                    Case "取引先担当者名"

                                        If sqlRead("Detail") = 0 Then
                                            sqlReadSei.Read
                                            Wsheet.Cell(sqlRead("CellName").ToString).Value = sqlReadSei("Staff")
                                        Else
                                            d = 1
                                            While sqlReadSei.Read
                                                Wsheet.Cell(sqlRead("CellName").ToString & d).Value = sqlReadSei("Staff")
                                                d += 1
                                            End While
                                        End If

                                    Case "納品No"

                                        If sqlRead("Detail") = 0 Then
                                            sqlReadSei.Read
                                            ' NouhinNo comes from NouhinData. A slip without a
                                            ' NouhinData row yields null here.
                                            Wsheet.Cell(sqlRead("CellName").ToString).Value = sqlReadSei("NouhinNo")
                                        Else
                                            d = 1
                                            While sqlReadSei.Read
                                                Wsheet.Cell(sqlRead("CellName").ToString & d).Value = sqlReadSei("NouhinNo")
                                                d += 1
                                            End While
                                        End If

                                    Case "納品日"

                                        If sqlRead("Detail") = 0 Then
                                            sqlReadSei.Read
                                            ' A null NouhinDate leaves the cell as the template
                                            ' had it.
                                            If IsDBNull(sqlReadSei("NouhinDate")) = False Then
                                                Wsheet.Cell(sqlRead("CellName").ToString).Value = Strings.Left(sqlReadSei("NouhinDate"), 4) & "年" & Mid(sqlReadSei("NouhinDate"), 5, 2) & "月" & Strings.Right(sqlReadSei("NouhinDate"), 2) & "日"
                                            End If
                                        Else
                                            d = 1
                                            While sqlReadSei.Read
                                                If IsDBNull(sqlReadSei("NouhinDate")) = False Then
                                                    Wsheet.Cell(sqlRead("CellName").ToString & d).Value = Strings.Left(sqlReadSei("NouhinDate"), 4) & "年" & Mid(sqlReadSei("NouhinDate"), 5, 2) & "月" & Strings.Right(sqlReadSei("NouhinDate"), 2) & "日"
                                                End If
                                                ' d still advances for a null date, so later lines
                                                ' keep their positions.
                                                d += 1
                                            End While
                                        End If

                                    Case "件名"

                                        If sqlRead("Detail") = 0 Then
                                            sqlReadSei.Read
                                            Wsheet.Cell(sqlRead("CellName").ToString).Value = sqlReadSei("Title")
                                        Else
                                            d = 1
                                            While sqlReadSei.Read
                                                Wsheet.Cell(sqlRead("CellName").ToString & d).Value = sqlReadSei("Title")
                                                d += 1
                                            End While
                                        End If

                                    Case "備考"

                                        If sqlRead("Detail") = 0 Then
                                            sqlReadSei.Read
                                            ' On the delivery note, 備考 shows the line's LotNo.
                                            Wsheet.Cell(sqlRead("CellName").ToString).Value = sqlReadSei("LotNo")
                                        Else
                                            d = 1
                                            While sqlReadSei.Read
                                                ' Each line's LotNo goes to CellName followed by its
                                                ' line number. Unlike the invoice 備考, this field
                                                ' follows the Detail setting.
                                                Wsheet.Cell(sqlRead("CellName").ToString & d).Value = sqlReadSei("LotNo")
                                                d += 1
                                            End While
                                        End If

                                    Case "小計(税率0％)"

                                        While sqlReadTax.Read
                                            If sqlReadTax("SalesTaxRateNo") = 0 Then
                                                ' The tax cases behave as on the invoice: a full
                                                ' scan in which the last row matching the rate wins,
                                                ' then a rerun.
                                                Wsheet.Cell(sqlRead("CellName").ToString).Value = sqlReadTax("SubTotalTax")
                                            End If
                                        End While
                                        sqlReadTax.Close()
                                        ' Rerunning the fresh tax command gives a reader
                                        ' positioned at the first TaxData row again.
                                        sqlReadTax = sqlCommandTax.ExecuteReader

                                    Case "小計(税率8％)"

                                        While sqlReadTax.Read
                                            If sqlReadTax("SalesTaxRateNo") = 1 Then
                                                Wsheet.Cell(sqlRead("CellName").ToString).Value = sqlReadTax("SubTotalTax")
                                            End If
                                        End While
                                        sqlReadTax.Close()
                                        sqlReadTax = sqlCommandTax.ExecuteReader

                                    Case "小計(税率10％)"

                                        While sqlReadTax.Read
                                            If sqlReadTax("SalesTaxRateNo") = 2 Then
                                                Wsheet.Cell(sqlRead("CellName").ToString).Value = sqlReadTax("SubTotalTax")
                                            End If
                                        End While
                                        sqlReadTax.Close()
                                        sqlReadTax = sqlCommandTax.ExecuteReader

                                    Case "税額(税率0％)"

                                        While sqlReadTax.Read
                                            If sqlReadTax("SalesTaxRateNo") = 0 Then
                                                Wsheet.Cell(sqlRead("CellName").ToString).Value = sqlReadTax("TaxTotalTax")
                                            End If
                                        End While
                                        sqlReadTax.Close()
                                        sqlReadTax = sqlCommandTax.ExecuteReader

                                    Case "税額(税率10％)"

                                        While sqlReadTax.Read
                                            If sqlReadTax("SalesTaxRateNo") = 2 Then
                                                Wsheet.Cell(sqlRead("CellName").ToString).Value = sqlReadTax("TaxTotalTax")
                                            End If
                                        End While
                                        sqlReadTax.Close()
                                        sqlReadTax = sqlCommandTax.ExecuteReader

                                    Case "税額(税率8％)"

                                        While sqlReadTax.Read
                                            If sqlReadTax("SalesTaxRateNo") = 1 Then
                                                Wsheet.Cell(sqlRead("CellName").ToString).Value = sqlReadTax("TaxTotalTax")
                                            End If
                                        End While
                                        sqlReadTax.Close()
                                        sqlReadTax = sqlCommandTax.ExecuteReader

                                    Case "小計"

                                        While sqlReadSei.Read
                                            ' As on the invoice, the total columns are written
                                            ' once per joined row to the same cell, and the last
                                            ' row decides.
                                            Wsheet.Cell(sqlRead("CellName").ToString).Value = sqlReadSei("SubTotal")
                                        End While

                                    Case "税額"

                                        While sqlReadSei.Read
                                            Wsheet.Cell(sqlRead("CellName").ToString).Value = sqlReadSei("TaxTotal")
                                        End While

                                    Case "合計金額"

                                        While sqlReadSei.Read
                                            Wsheet.Cell(sqlRead("CellName").ToString).Value = sqlReadSei("Total")
                                        End While

                                    Case "請求元会社名"

                                        While sqlReadSei.Read
                                            ' As on the invoice, the own-company name is taken
                                            ' from the last joined row.
                                            Wsheet.Cell(sqlRead("CellName").ToString).Value = sqlReadSei("MyCompanyName")
                                        End While

                                    Case "適格請求書発行事業者番号"

                                        While sqlReadSei.Read
                                            Wsheet.Cell(sqlRead("CellName").ToString).Value = sqlReadSei("InvoiceNumber")
                                        End While

                                    Case "自社郵便番号"

                                        While sqlReadSei.Read
                                            Wsheet.Cell(sqlRead("CellName").ToString).Value = sqlReadSei("MyPostalCode")
                                        End While

                                    Case "自社住所"

                                        While sqlReadSei.Read
                                            Wsheet.Cell(sqlRead("CellName").ToString).Value = sqlReadSei("MyAddress")
                                        End While

                                    Case "自社電話番号"

                                        While sqlReadSei.Read
                                            Wsheet.Cell(sqlRead("CellName").ToString).Value = sqlReadSei("MyPhoneNumber")
                                        End While

                                    Case "自社FAX番号"

                                        While sqlReadSei.Read
                                            Wsheet.Cell(sqlRead("CellName").ToString).Value = sqlReadSei("MyFaxNumber")
                                        End While

                                    Case "自社メールアドレス"

                                        While sqlReadSei.Read
                                            Wsheet.Cell(sqlRead("CellName").ToString).Value = sqlReadSei("MyEmailAddress")
                                        End While

                                    Case "自社担当者"

                                        While sqlReadSei.Read
                                            Wsheet.Cell(sqlRead("CellName").ToString).Value = sqlReadSei("MyStaff")
                                        End While

                                End Select
                            End If
                            sqlReadSei.Close()
                            ' This reruns the delivery-note command created above, so the rewound
                            ' reader still covers the NouhinData join.
                            sqlReadSei = sqlCommandSei.ExecuteReader
                        End While
                        ' The layout reader is done. The slip reader from the last rewind is
                        ' closed below.
                        sqlRead.Close()

                        ' fileName is replaced by the full chosen path before saving.
                        fileName = saveFile.FileName
                        wb.SaveAs(fileName)
                        ' The path joins the open list after this slip's invoice path, if one was
                        ' saved, which keeps the invoice-then-delivery order.
                        getOutputList.Add(fileName)

                        ' A fresh command is used for the date update, leaving the SELECT
                        ' command's text and parameter behind.
                        sqlCommandSei = objConnect.CreateCommand
                        ' Records the delivery-note print date, kept apart from SeikyuPrintDate.
                        sqlCommandSei.CommandText = "Update DenpyouData 
                                                  Set NouhinPrintDate = @TODAY
                                                  Where DenpyouData.DenpyouNo = @DENPYONO"
                        sqlCommandSei.Parameters.Add(New SQLiteParameter("@DENPYONO", denpyoNo))
                        ' The same yyyyMMdd text as the invoice stamp, here for the delivery-note
                        ' date.
                        sqlCommandSei.Parameters.Add(New SQLiteParameter("@TODAY", Date.Today.Year.ToString("0000") & Date.Today.Month.ToString("00") & Date.Today.Day.ToString("00")))
                        ' The slip reader from the last rewind is closed before the UPDATE
                        ' executes on the connection.
                        sqlReadSei.Close()
                        ' The UPDATE runs through ExecuteReader and yields no rows. The date is
                        ' written only after SaveAs has returned.
                        sqlReadSei = sqlCommandSei.ExecuteReader

                        ' Both readers are closed before the workbook is released and the next
                        ' slip starts.
                        sqlReadSei.Close()
                        sqlReadTax.Close()
                    End Using
                End If
            End If

        Next

        ' The prompt appears only if at least one file was saved. Button2 makes No the default, so
        ' Enter does not open the files.
        If getOutputList.Count > 0 Then
            ' Any answer other than Yes leaves the saved files unopened. They stay on disk either
            ' way.
            If MessageBox.Show("請求書／納品書を出力しました" & vbCrLf & vbCrLf & "作成した伝票を開きますか？", "出力完了", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.Yes Then
                ' Files open in the order they were saved: invoice before delivery note for each
                ' slip.
                For Each outputFile In getOutputList
                    ' Each path is passed to ExcelFileOpen in turn, in the order the files were
                    ' saved.
                    ExcelFileOpen(outputFile)
                Next
            End If
        End If
    End Sub

End Class
