''' <summary>
''' Main menu form that opens the other screens and owns the database connection's lifetime. Each
''' button handler opens its target form as a modal dialog centred on the menu, waits for it to
''' close, then disposes it. On load the menu sets its title, installs the button tooltips, opens
''' the database and closes itself if that fails. FormClosed closes the database, and focusing any
''' button shows that button's guide text in the status label.
''' </summary>
Public Class Menu

#Region "マスタ"
    Private Sub BtnProductMaster_Click(sender As Object, e As EventArgs) Handles BtnProductMaster.Click
        Dim newForm = New ProductMaster With {
                                            .StartPosition = FormStartPosition.CenterParent
                                                 }
        ' ShowDialog blocks until the child form closes, and a form shown this way is not disposed
        ' on close, so the Dispose call below is what releases it.
        newForm.ShowDialog()
        newForm.Dispose()
    End Sub
    Private Sub BtnLotMaster_Click(sender As Object, e As EventArgs) Handles BtnLotMaster.Click
        Dim newForm = New LotMaster With {
                                        .StartPosition = FormStartPosition.CenterParent
                                           }
        newForm.ShowDialog()
        newForm.Dispose()
    End Sub
    Private Sub BtnCustomerMaster_Click(sender As Object, e As EventArgs) Handles BtnCustomerMaster.Click
        Dim newForm = New CustomerMaster With {
                                            .StartPosition = FormStartPosition.CenterParent
                                               }
        newForm.ShowDialog()
        newForm.Dispose()
    End Sub
    Private Sub BtnMyCompanyMaster_Click(sender As Object, e As EventArgs) Handles BtnMyCompanyMaster.Click
        Dim newForm = New MyCompanyMaster With {
                                          .StartPosition = FormStartPosition.CenterParent
                                             }
        newForm.ShowDialog()
        newForm.Dispose()
    End Sub

#End Region

#Region ""
    Private Sub BtnDataInput_Click(sender As Object, e As EventArgs) Handles BtnDataInput.Click
        Dim newForm = New DataView With {
                                            .StartPosition = FormStartPosition.CenterParent
                                        }
        newForm.ShowDialog()
        newForm.Dispose()
    End Sub

    Private Sub BtnRepCustomize_Click(sender As Object, e As EventArgs) Handles BtnRepCustomize.Click
        Dim newForm = New RepCustomize With {
                                                       .StartPosition = FormStartPosition.CenterParent
                                                   }
        newForm.ShowDialog()
        newForm.Dispose()

    End Sub
#End Region

    Private Sub Menu_Load(sender As Object, e As EventArgs) Handles Me.Load
        Text = "請求書登録・発行ツール(デモ版)"

        'ガイド文表示用
        Call GuideCtrl.SetButtonToolTip(Me)

        'データベース接続
        If dbCommon.dbOpen = False Then Me.Close()

        ' This line still runs after a failed dbOpen, because Me.Close does not leave the Load
        ' handler.
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
    End Sub

    Private Sub BtnEnd_Click(sender As Object, e As EventArgs) Handles BtnEnd.Click
        Me.Close()
    End Sub

    Private Sub Menu_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' The database is closed here rather than in BtnEnd_Click so that every way of closing the
        ' menu releases the connection.
        dbCommon.dbClose()
    End Sub

    Private Sub Control_Enter(sender As Object, e As EventArgs) Handles BtnDataInput.Enter, BtnCustomerMaster.Enter, BtnProductMaster.Enter, BtnLotMaster.Enter, BtnMyCompanyMaster.Enter, BtnRepCustomize.Enter, BtnEnd.Enter
        ' The handler is wired only to the buttons listed above, so sender is always one of those
        ' buttons.
        Dim ctrl As Control = sender
        Dim guide As String
        ' The guide text is looked up by the focused button's TabIndex, so changing the tab order
        ' changes which text appears.
        guide = GuideCtrl.GetGuideText(Me, ctrl.TabIndex, 0)
        SGuideLabel.Text = guide
    End Sub
End Class
