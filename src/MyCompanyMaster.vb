' Shows and saves a single company profile kept in the SQLite table MyCompanyMaster, with a sales
' tax rate picked from SalesTaxRateMaster. On load, GetSalesTaxRateMaster fills ds and the combo
' box is bound to it before PrintListView runs, because PrintListView chooses a rate through
' SelectedValue, which needs the bound items. Saving clears the table and writes one row from the
' fields. Control_Enter puts the guide text for the focused control in the status label. Option
' Compare Text makes the Select Case on column captions case-insensitive.
Option Compare Text
Imports System.Data.SQLite
Public Class MyCompanyMaster
    ''' <summary>
    ''' Rebuilt on each PrintListView call, so a second read starts from an empty table rather than
    ''' adding rows to the old one.
    ''' </summary>
    Dim dataset As DataSet
    ''' <summary>
    ''' Public and holds the tax rate list that the combo box is bound to.
    ''' </summary>
    Public ds As New DataSet("taxTable")
    Private Sub MyCompanyMaster_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        '消費税率マスタ一覧
        Call GetSalesTaxRateMaster()
        CmbSalesTaxRate.DataSource = ds.Tables("SalesTaxRateMaster")
        CmbSalesTaxRate.ValueMember = "SalesTaxRateNo"
        CmbSalesTaxRate.DisplayMember = "SalesTaxRate"
        ' Binding a data source selects the first item, so this clears the choice until a stored
        ' rate number is applied.
        CmbSalesTaxRate.SelectedIndex = -1
        'ガイド表示モジュール呼び出し
        GuideCtrl.SetButtonToolTip(Me)
        Me.FormBorderStyle = FormBorderStyle.FixedSingle
        'データグリッドビューに入力対象ファイルの値を表示
        Call PrintListView()
    End Sub
    Private Sub BtnBack_Click(sender As Object, e As EventArgs) Handles BtnBack.Click
        ''閉じる
        Me.Close()
    End Sub
    Private Sub PrintListView()
        dataset = New DataSet
        Dim adapter As New SQLiteDataAdapter("SELECT * FROM MyCompanyMaster ORDER BY MyCompanyName", dbCommon.objConnect)
        adapter.Fill(dataset, "MyCompanyMaster")
        ' Each row overwrites the fields, so with several rows the last one by company name stays
        ' shown. With no rows the fields keep their designer values.
        For Each r As DataRow In dataset.Tables("MyCompanyMaster").Rows
            For Each column As DataColumn In dataset.Tables("MyCompanyMaster").Columns
                ' Captions filled by the adapter equal the column names, so each case matches one
                ' column of the table.
                Select Case column.Caption
                    Case "MyCompanyName"
                        TxtMyCompanyName.Text = CType(r(column), String)
                    Case "InvoiceNumber"
                        If r(column) IsNot DBNull.Value Then
                            TxtInvoiceNumber.Text = CType(r(column), String)
                        Else
                            TxtInvoiceNumber.Text = ""
                        End If
                    Case "MyPostalCode"
                        If r(column) IsNot DBNull.Value Then
                            TxtMyPostalCode.Text = CType(r(column), String)
                        Else
                            TxtMyPostalCode.Text = ""
                        End If
                    Case "MyAddress"
                        If r(column) IsNot DBNull.Value Then
                            TxtMyAddress.Text = CType(r(column), String)
                        Else
                            TxtMyAddress.Text = ""
                        End If
                    Case "MyPhoneNumber"
                        If r(column) IsNot DBNull.Value Then
                            TxtMyPhoneNumber.Text = CType(r(column), String)
                        Else
                            TxtMyPhoneNumber.Text = ""
                        End If
                    Case "MyFaxNumber"
                        If r(column) IsNot DBNull.Value Then
                            TxtMyFaxNumber.Text = CType(r(column), String)
                        Else
                            TxtMyFaxNumber.Text = ""
                        End If
                    Case "MyEmailAddress"
                        If r(column) IsNot DBNull.Value Then
                            TxtMyEmailAddress.Text = CType(r(column), String)
                        Else
                            TxtMyEmailAddress.Text = ""
                        End If
                    Case "MyStaff"
                        If r(column) IsNot DBNull.Value Then
                            TxtMyStaff.Text = CType(r(column), String)
                        Else
                            TxtMyStaff.Text = ""
                        End If
                    Case "SalesTaxRateNo"
                        If r(column) IsNot DBNull.Value Then
                            ' SalesTaxRateNo holds the rate's number, as DataDetail reads it; -1
                            ' matches no rate.
                            CmbSalesTaxRate.SelectedValue = r(column)
                        Else
                            CmbSalesTaxRate.SelectedIndex = -1
                        End If

                End Select
            Next
        Next
    End Sub

    Private Sub BtnUpdate_Click(sender As Object, e As EventArgs) Handles BtnUpdate.Click
        'データがある場合は一旦すべて消去
        Dim SqlDeleteCmd As SQLiteCommand = dbCommon.objConnect.CreateCommand()
        ' Deleting first keeps the table at one row after each save, which is the single row
        ' PrintListView reads back.
        SqlDeleteCmd.CommandText = "DELETE FROM MyCompanyMaster"
        SqlDeleteCmd.ExecuteNonQuery()

        'マスタ情報挿入
        Dim SqlInsertCmd As SQLiteCommand = dbCommon.objConnect.CreateCommand()
        ' The VALUES list has no column names, so it relies on the table's columns being in
        ' exactly this order, nine in all.
        SqlInsertCmd.CommandText = "INSERT INTO MyCompanyMaster VALUES(@MYCOMPNAME, @INVOICENUMBER, @MYPOSTALCODE, @MYADDRESS, @MYPHONENUMBER, @MYFAXNUMBER, @MYEMAILADDRESS, @MYSTAFF, @SALESTAXRATENO)"

        ' Empty text boxes are stored as empty strings, not NULL. On reload they read back as ""
        ' through either branch.
        SqlInsertCmd.Parameters.Add(New SQLiteParameter("@MYCOMPNAME", TxtMyCompanyName.Text))
        SqlInsertCmd.Parameters.Add(New SQLiteParameter("@INVOICENUMBER", TxtInvoiceNumber.Text))
        SqlInsertCmd.Parameters.Add(New SQLiteParameter("@MYPOSTALCODE", TxtMyPostalCode.Text))
        SqlInsertCmd.Parameters.Add(New SQLiteParameter("@MYADDRESS", TxtMyAddress.Text))
        SqlInsertCmd.Parameters.Add(New SQLiteParameter("@MYPHONENUMBER", TxtMyPhoneNumber.Text))
        SqlInsertCmd.Parameters.Add(New SQLiteParameter("@MYFAXNUMBER", TxtMyFaxNumber.Text))
        SqlInsertCmd.Parameters.Add(New SQLiteParameter("@MYEMAILADDRESS", TxtMyEmailAddress.Text))
        SqlInsertCmd.Parameters.Add(New SQLiteParameter("@MYSTAFF", TxtMyStaff.Text))
        ' The rate's number is saved. -1 is saved when no rate is chosen.
        SqlInsertCmd.Parameters.Add(New SQLiteParameter("@SALESTAXRATENO", If(CmbSalesTaxRate.SelectedIndex = -1, -1, CmbSalesTaxRate.SelectedValue)))
        SqlInsertCmd.ExecuteNonQuery()

        ' Shown only after both commands have run. An exception from either command stops the
        ' handler before this message.
        MsgBox("更新が完了しました")
    End Sub


    ''' <summary>
    ''' Shared by every control listed after Handles, so a new input control needs to be added to
    ''' this list before it shows a guide.
    ''' </summary>
    Private Sub Control_Enter(sender As Object, e As EventArgs) Handles BtnUpdate.Enter, BtnBack.Enter, TxtMyCompanyName.Enter, TxtInvoiceNumber.Enter, TxtMyPostalCode.Enter, TxtMyAddress.Enter, TxtMyPhoneNumber.Enter, TxtMyFaxNumber.Enter, TxtMyEmailAddress.Enter, TxtMyStaff.Enter, CmbSalesTaxRate.Enter
        Dim sGuide As String
        Dim ctrl As Control
        ''コントロールオブジェクト取得
        ctrl = CType(sender, Control)
        ''ステータスバーのガイド表示
        sGuide = GuideCtrl.GetGuideText(Me, ctrl.TabIndex, 0)
        SGuideLabel.Text = sGuide
    End Sub

    Private Sub GetSalesTaxRateMaster()
        'データソースを取得し、セットへ格納
        Dim adapter As New SQLiteDataAdapter("SELECT SalesTaxRateNo,SalesTaxRate FROM SalesTaxRateMaster ORDER BY SalesTaxRateNo", dbCommon.objConnect)
        ' Fill adds to a table that is already in ds, so calling this a second time would repeat
        ' the rates in the combo box.
        adapter.Fill(ds, "SalesTaxRateMaster")
    End Sub

End Class
