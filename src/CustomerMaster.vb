' Maintains the ClientMaster table through one form: a list view shows each client's number, name
' and address, selecting a row loads all six fields into text boxes, and the update and delete
' buttons write back to the database. The number box also sets the mode: the placeholder text
' "(新規作成)" means the next save inserts a new record, and any other value means it updates the
' record with that number. After each write the list is reloaded with PrintListView and the number
' box goes back to the placeholder. Option Compare Text makes the string comparisons below
' case-insensitive, including the placeholder check and the column caption match.
Option Compare Text

Imports System.Data.SQLite

Public Class CustomerMaster
    ''' <summary>
    ''' Rebuilt from scratch on every PrintListView call, so it holds only the latest snapshot of
    ''' ClientMaster.
    ''' </summary>
    Dim clientDataSet As DataSet

    Private Sub CustomerMaster_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Call GuideCtrl.SetButtonToolTip(Me)
        FormBorderStyle = FormBorderStyle.FixedSingle
        ' Fills the list once at load; later refreshes come from the save and delete handlers.
        PrintListView()
    End Sub

    Private Sub BtnBack_Click(sender As Object, e As EventArgs) Handles BtnBack.Click
        Close()
    End Sub
    ''' <summary>
    '''ListViewのデータ表示
    ''' </summary>
    Private Sub PrintListView()
        LstClientList.Items.Clear()

        '顧客マスターの読み取り
        clientDataSet = New DataSet
        ' A new DataSet is created each time, so Fill does not add rows to the ones already
        ' loaded.
        Dim data = New SQLiteDataAdapter("SELECT * FROM ClientMaster ORDER BY CompanyNo", dbCommon.objConnect)
        data.Fill(clientDataSet, "ClientMaster")

        ' n is the index of the ListView item made for the current row; it matches because the
        ' list was cleared above and one item is added per row.
        Dim n = 0
        For Each Row As DataRow In clientDataSet.Tables("ClientMaster").Rows

            '行の各列を参照します
            For Each column As DataColumn In clientDataSet.Tables("ClientMaster").Columns
                ' Items(n) is created only when the CompanyNo column is reached, so CompanyNo must
                ' come before CompanyName and Address in the table's column order or the SubItems
                ' calls fail; subitems follow column order, and all other columns are ignored.
                Select Case column.Caption
                    Case "CompanyNo"
                        LstClientList.Items.Add(Row(column))
                    Case "CompanyName"

                        ' A null becomes an empty string, so every item gets the same number of
                        ' subitems.
                        If Row(column) IsNot DBNull.Value Then
                            LstClientList.Items(n).SubItems.Add(Row(column))
                        Else
                            LstClientList.Items(n).SubItems.Add("")

                        End If
                    Case "Address"
                        If Row(column) IsNot DBNull.Value Then
                            LstClientList.Items(n).SubItems.Add(Row(column))
                        Else
                            LstClientList.Items(n).SubItems.Add("")

                        End If
                End Select


            Next
            n = n + 1
        Next


    End Sub


    Private Sub BtnUpdate_Click(sender As Object, e As EventArgs) Handles BtnUpdate.Click
        Dim Cmd As SQLiteCommand = objConnect.CreateCommand

        Dim compno As Integer

        ' Any text other than the placeholder takes the UPDATE path, even a number with no
        ' matching row, which then changes zero rows without a message.
        If TxtCompanyNo.Text <> "(新規作成)" Then
            Cmd.CommandText = "UPDATE ClientMaster 
                                      SET CompanyName = @COMPNAME,
                                      Staff           = @STAFF,
                                      PostalCode      = @POSTALCODE,
                                      Address         = @ADDRESS,
                                      PhoneNumber     = @PHONENUMBER 
                                      WHERE CompanyNo = @COMPNO"
            Cmd.Parameters.Add(New SQLiteParameter("@COMPNO", TxtCompanyNo.Text))

        Else
            ' The number from GetBlankNo becomes the new key; putting it in the box is undone by
            ' the reset after the save.
            compno = dbCommon.GetBlankNo(CLIENT_MASTER)
            Cmd.Parameters.Add(New SQLiteParameter("@COMPNO", compno))
            ' The INSERT names no columns, so values bind by position: the table must have exactly
            ' these six columns in this order.
            Cmd.CommandText =
                        "INSERT INTO ClientMaster values(@COMPNO,@COMPNAME,@STAFF,@POSTALCODE,@ADDRESS,@PHONENUMBER)"
            TxtCompanyNo.Text = compno
        End If

        ' An empty box is stored as NULL, not as an empty string; the selection handler and
        ' PrintListView turn NULL back into empty text.
        If TxtCompanyName.Text = "" Then
            Cmd.Parameters.Add(New SQLiteParameter("@COMPNAME", DBNull.Value))
        Else
            Cmd.Parameters.Add(New SQLiteParameter("@COMPNAME", TxtCompanyName.Text))
        End If
        If TxtStaff.Text = "" Then
            Cmd.Parameters.Add(New SQLiteParameter("@STAFF", DBNull.Value))
        Else
            Cmd.Parameters.Add(New SQLiteParameter("@STAFF", TxtStaff.Text))

        End If
        If TxtPostalCode.Text = "" Then
            Cmd.Parameters.Add(New SQLiteParameter("@POSTALCODE", DBNull.Value))
        Else
            Cmd.Parameters.Add(New SQLiteParameter("@POSTALCODE", TxtPostalCode.Text))

        End If
        If TxtAddress.Text = "" Then
            Cmd.Parameters.Add(New SQLiteParameter("@ADDRESS", DBNull.Value))
        Else
            Cmd.Parameters.Add(New SQLiteParameter("@ADDRESS", TxtAddress.Text))

        End If
        If TxtPhoneNumber.Text = "" Then
            Cmd.Parameters.Add(New SQLiteParameter("@PHONENUMBER", DBNull.Value))
        Else
            Cmd.Parameters.Add(New SQLiteParameter("@PHONENUMBER", TxtPhoneNumber.Text))

        End If


        ' If the statement throws here, the list is not reloaded and the form is not reset.
        Cmd.ExecuteNonQuery()
        PrintListView()

        ' Puts the form back into insert mode for the next entry.
        TxtCompanyName.Clear()
        TxtCompanyNo.Text = "(新規作成)"
        TxtAddress.Clear()
        TxtPostalCode.Clear()
        TxtStaff.Clear()
        TxtPhoneNumber.Clear()
    End Sub

    Private Sub BtnDelete_Click(sender As Object, e As EventArgs) Handles BtnDelete.Click
        Dim Cmd As SQLiteCommand
        Dim flg As Boolean

        If MsgBox("顧客情報を削除してよろしいですか？", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = vbYes Then

            Cmd = objConnect.CreateCommand

            ' Checks that the number exists before deleting, so the placeholder or an unknown
            ' number shows a message instead.
            Cmd.CommandText = "SELECT * 
                                  FROM ClientMaster
                                  WHERE CompanyNo =@COMPNO"

            Cmd.Parameters.Add(New SQLiteParameter("@COMPNO", TxtCompanyNo.Text))
            Dim dr As SQLiteDataReader

            dr = Cmd.ExecuteReader

            'データが合った場合はTrue、なかった場合はFalseを返す
            flg = dr.Read
            ' The reader is closed before the same command is run again for the DELETE.
            dr.Close()

            'フラグがTrueの場合、つまりデータが存在する場合
            If flg = True Then
                ' The DELETE reuses the command and its @COMPNO parameter; it runs through
                ' ExecuteReader, and that reader is closed after the If.
                Cmd.CommandText = "DELETE FROM ClientMaster
                                      WHERE  CompanyNo =@COMPNO"

                dr = Cmd.ExecuteReader()

            Else
                MsgBox("未登録データのため削除できません。")

            End If

            ' Reached in both branches; in the not-found branch this closes the same reader a
            ' second time.
            dr.Close()
            PrintListView()
            ' Only the number and name boxes are reset here; the other fields keep their text.
            TxtCompanyName.Clear()
            TxtCompanyNo.Text = "(新規作成)"
        End If


    End Sub

    Private Sub LstClientList_SelectedIndexChanged(sender As Object, e As EventArgs) Handles LstClientList.SelectedIndexChanged
        Dim dr As SQLiteDataReader

        ' The event also fires when the selection is removed, leaving no selected item; that case
        ' is skipped.
        If LstClientList.SelectedItems.Count > 0 Then

            Dim Cmd As SQLiteCommand = objConnect.CreateCommand

            Cmd.CommandText = "SELECT [CompanyNo],
                                         [CompanyName],
                                         [Staff],
                                         [PostalCode],
                                         [Address],
                                         [PhoneNumber]
                                  FROM ClientMaster 
                                  WHERE CompanyNo = @COMPNO"

            ' The item text is the CompanyNo that PrintListView put in the first column.
            Cmd.Parameters.Add(New SQLiteParameter("COMPNO", LstClientList.SelectedItems.Item(0).Text))

            dr = Cmd.ExecuteReader
            ' The row is expected to exist because the list was built from the same table; the
            ' result of Read is not checked.
            dr.Read()

            ' Null columns are shown as empty text, the reverse of how the update handler writes
            ' empty boxes as NULL.
            TxtCompanyNo.Text = dr("CompanyNo")

            If dr("CompanyName") IsNot DBNull.Value Then
                TxtCompanyName.Text = dr("CompanyName")
            Else
                TxtCompanyName.Text = ""
            End If

            If dr("Staff") IsNot DBNull.Value Then
                TxtStaff.Text = dr("Staff")
            Else
                TxtStaff.Text = ""
            End If
            If dr("PostalCode") IsNot DBNull.Value Then
                TxtPostalCode.Text = dr("PostalCode")
            Else
                TxtPostalCode.Text = ""
            End If
            If dr("Address") IsNot DBNull.Value Then
                TxtAddress.Text = dr("Address")
            Else
                TxtAddress.Text = ""
            End If
            If dr("PhoneNumber") IsNot DBNull.Value Then
                TxtPhoneNumber.Text = dr("PhoneNumber")
            Else
                TxtPhoneNumber.Text = ""
            End If
            dr.Close()
        End If
    End Sub

    Private Sub BtnClear_Click(sender As Object, e As EventArgs) Handles BtnClear.Click
        ' Restores the placeholder so the next save inserts a new record.
        TxtCompanyNo.Text = "(新規作成)"
        TxtCompanyName.Clear()
        TxtStaff.Clear()
        TxtPhoneNumber.Clear()
        TxtPostalCode.Clear()
        TxtAddress.Clear()

    End Sub


    Private Sub Control_Enter(sender As Object, e As EventArgs) Handles BtnDelete.Enter, BtnUpdate.Enter, BtnBack.Enter, BtnClear.Enter,
                                                                       LstClientList.Enter,
                                                                       TxtAddress.Enter, TxtPostalCode.Enter, TxtPhoneNumber.Enter, TxtCompanyNo.Enter, TxtCompanyName.Enter, TxtStaff.Enter

        Dim ctrl As Control
        Dim sGuide As String

        ctrl = CType(sender, Control)
        ' The guide text is looked up by the control's tab-order position and shown in the guide
        ' label.
        sGuide = GuideCtrl.GetGuideText(Me, ctrl.TabIndex, 0)
        SGuideLabel.Text = sGuide
    End Sub
    ''' <summary>
    ''' Enter moves through the tab order and Escape closes the form.
    ''' </summary>
    Private Sub CustomerMaster_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        '改行コードで次のコントロールへ移動
        If e.KeyCode = Keys.Enter Then
            Dim ListViewFlg As Boolean = False

            ' Enter is left to the ListView, so pressing it there does not move focus off the
            ' list.
            If TypeOf ActiveControl Is ListView Then
                ListViewFlg = True

            End If

            ' The Shift test is an exact match, so Enter with Shift plus another modifier moves
            ' forward. SelectNextControl skips controls that are not tab stops and wraps past the
            ' last one. Escape is routed through the Back handler, which closes the form.
            If ListViewFlg = False Then
                'シフトキーが押されているか調べる
                'SelectNextControlの2番目の引数にtrueを指定すると前に移動できる
                Dim forward As Boolean = Not (e.Modifiers = Keys.Shift)
                '次のコントロールを選択する
                Me.SelectNextControl(Me.ActiveControl, forward, True, True, True)
            End If

        End If

        'ESCキーが押されたか調べる
        If e.KeyCode = Keys.Escape Then
            'CancelButtonをクリックする
            BtnBack_Click(sender, e)
        End If
    End Sub
End Class
