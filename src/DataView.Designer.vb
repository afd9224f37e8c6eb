<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DataView
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim ListViewItem1 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"0001", "○○○○○○○○○", "株式会社○○○○○○", "2018/04/01", "2018/04/01"}, -1)
        Dim ListViewItem2 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"0002", "□□□□□□□　□□□", "株式会社××××××", "", "2018/04/01"}, -1)
        Dim ListViewItem3 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"0003", "○○○○○○○○○", "株式会社□□□□□□", "2018/04/01", "2018/04/01"}, -1)
        Dim ListViewItem4 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"0004", "○○○○○○○○○", "株式会社△△△△△△", "2018/04/01", "2018/04/01"}, -1)
        Dim ListViewItem5 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"0005", "△△△△△△△△", "有限会社××××", "2018/05/31", "2018/05/07"}, -1)
        Dim ListViewItem6 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"0006", "×××××××××××", "XXXXXXXXX.Co., Ltd", "", "2018/05/12"}, -1)
        Dim ListViewItem7 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"0007", "＠＠＠＠＠＠＠＠", "株式会社△△△△△△", "2018/06/09", "2018/06/09"}, -1)
        Dim ListViewItem8 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"0008", "○○○○○", "有限会社××××", "", ""}, -1)
        Dim ListViewItem9 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"0009", "□□　□□□□□　□□□", "株式会社□□□□□□", "2018/06/20", "2018/06/20"}, -1)
        Dim ListViewItem10 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"0010", "○○○○○○○", "株式会社○○○○○○", "2018/07/10", "2018/07/10"}, -1)
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DataView))
        Me.Label4 = New System.Windows.Forms.Label()
        Me.BtnPrint = New System.Windows.Forms.Button()
        Me.BtnTotalPrint = New System.Windows.Forms.Button()
        Me.LstDenpyoList = New System.Windows.Forms.ListView()
        Me.DocNo = New System.Windows.Forms.ColumnHeader()
        Me.Subject = New System.Windows.Forms.ColumnHeader()
        Me.CustomerName = New System.Windows.Forms.ColumnHeader()
        Me.SeiPrintDay = New System.Windows.Forms.ColumnHeader()
        Me.NouPrintDay = New System.Windows.Forms.ColumnHeader()
        Me.BtnAdd = New System.Windows.Forms.Button()
        Me.BtnDel = New System.Windows.Forms.Button()
        Me.GbxSaerch = New System.Windows.Forms.GroupBox()
        Me.BtnSearch = New System.Windows.Forms.Button()
        Me.ChkSeiNoPrint = New System.Windows.Forms.CheckBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.DtSeiPrintDayE = New System.Windows.Forms.DateTimePicker()
        Me.ChkNouNoPrint = New System.Windows.Forms.CheckBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.DtNouPrintDayE = New System.Windows.Forms.DateTimePicker()
        Me.DtNouPrintDayS = New System.Windows.Forms.DateTimePicker()
        Me.DtSeiPrintDayS = New System.Windows.Forms.DateTimePicker()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.CmbCustomerName = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.BtnBack = New System.Windows.Forms.Button()
        Me.SGuide = New System.Windows.Forms.StatusStrip()
        Me.SGuideLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.GbxSaerch.SuspendLayout()
        Me.SGuide.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label4
        '
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label4.Location = New System.Drawing.Point(3, 72)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(1181, 1)
        Me.Label4.TabIndex = 11
        '
        'BtnPrint
        '
        Me.BtnPrint.Font = New System.Drawing.Font("Yu Gothic UI", 13.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnPrint.Location = New System.Drawing.Point(16, 13)
        Me.BtnPrint.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnPrint.Name = "BtnPrint"
        Me.BtnPrint.Size = New System.Drawing.Size(165, 46)
        Me.BtnPrint.TabIndex = 11
        Me.BtnPrint.Text = "伝票発行 (&P)"
        Me.BtnPrint.UseVisualStyleBackColor = True
        '
        'BtnTotalPrint
        '
        Me.BtnTotalPrint.Font = New System.Drawing.Font("Yu Gothic UI", 13.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnTotalPrint.Location = New System.Drawing.Point(189, 13)
        Me.BtnTotalPrint.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnTotalPrint.Name = "BtnTotalPrint"
        Me.BtnTotalPrint.Size = New System.Drawing.Size(195, 46)
        Me.BtnTotalPrint.TabIndex = 12
        Me.BtnTotalPrint.Text = "合計表印刷 (&G)"
        Me.BtnTotalPrint.UseVisualStyleBackColor = True
        '
        'LstDenpyoList
        '
        Me.LstDenpyoList.Activation = System.Windows.Forms.ItemActivation.OneClick
        Me.LstDenpyoList.CheckBoxes = True
        Me.LstDenpyoList.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.DocNo, Me.Subject, Me.CustomerName, Me.SeiPrintDay, Me.NouPrintDay})
        Me.LstDenpyoList.Font = New System.Drawing.Font("Yu Gothic UI", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LstDenpyoList.FullRowSelect = True
        Me.LstDenpyoList.GridLines = True
        Me.LstDenpyoList.HideSelection = False
        ListViewItem1.StateImageIndex = 0
        ListViewItem2.StateImageIndex = 0
        ListViewItem3.StateImageIndex = 0
        ListViewItem4.StateImageIndex = 0
        ListViewItem5.StateImageIndex = 0
        ListViewItem6.StateImageIndex = 0
        ListViewItem7.StateImageIndex = 0
        ListViewItem8.StateImageIndex = 0
        ListViewItem9.StateImageIndex = 0
        ListViewItem10.StateImageIndex = 0
        Me.LstDenpyoList.Items.AddRange(New System.Windows.Forms.ListViewItem() {ListViewItem1, ListViewItem2, ListViewItem3, ListViewItem4, ListViewItem5, ListViewItem6, ListViewItem7, ListViewItem8, ListViewItem9, ListViewItem10})
        Me.LstDenpyoList.Location = New System.Drawing.Point(16, 262)
        Me.LstDenpyoList.Margin = New System.Windows.Forms.Padding(4)
        Me.LstDenpyoList.MultiSelect = False
        Me.LstDenpyoList.Name = "LstDenpyoList"
        Me.LstDenpyoList.Size = New System.Drawing.Size(1160, 328)
        Me.LstDenpyoList.TabIndex = 8
        Me.LstDenpyoList.UseCompatibleStateImageBehavior = False
        Me.LstDenpyoList.View = System.Windows.Forms.View.Details
        '
        'DocNo
        '
        Me.DocNo.Text = "伝票No."
        Me.DocNo.Width = 69
        '
        'Subject
        '
        Me.Subject.Text = "件名"
        Me.Subject.Width = 295
        '
        'CustomerName
        '
        Me.CustomerName.Text = "顧客先"
        Me.CustomerName.Width = 274
        '
        'SeiPrintDay
        '
        Me.SeiPrintDay.Text = "請求書発行日"
        Me.SeiPrintDay.Width = 105
        '
        'NouPrintDay
        '
        Me.NouPrintDay.Text = "納品書発行日"
        Me.NouPrintDay.Width = 105
        '
        'BtnAdd
        '
        Me.BtnAdd.Font = New System.Drawing.Font("Yu Gothic UI", 13.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnAdd.Location = New System.Drawing.Point(892, 598)
        Me.BtnAdd.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnAdd.Name = "BtnAdd"
        Me.BtnAdd.Size = New System.Drawing.Size(140, 46)
        Me.BtnAdd.TabIndex = 9
        Me.BtnAdd.Text = "追加 (&A)"
        Me.BtnAdd.UseVisualStyleBackColor = True
        '
        'BtnDel
        '
        Me.BtnDel.Font = New System.Drawing.Font("Yu Gothic UI", 13.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnDel.Location = New System.Drawing.Point(1040, 598)
        Me.BtnDel.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnDel.Name = "BtnDel"
        Me.BtnDel.Size = New System.Drawing.Size(140, 46)
        Me.BtnDel.TabIndex = 10
        Me.BtnDel.Text = "削除 (&D)"
        Me.BtnDel.UseVisualStyleBackColor = True
        '
        'GbxSaerch
        '
        Me.GbxSaerch.BackColor = System.Drawing.SystemColors.Control
        Me.GbxSaerch.Controls.Add(Me.BtnSearch)
        Me.GbxSaerch.Controls.Add(Me.ChkSeiNoPrint)
        Me.GbxSaerch.Controls.Add(Me.Label5)
        Me.GbxSaerch.Controls.Add(Me.DtSeiPrintDayE)
        Me.GbxSaerch.Controls.Add(Me.ChkNouNoPrint)
        Me.GbxSaerch.Controls.Add(Me.Label6)
        Me.GbxSaerch.Controls.Add(Me.DtNouPrintDayE)
        Me.GbxSaerch.Controls.Add(Me.DtNouPrintDayS)
        Me.GbxSaerch.Controls.Add(Me.DtSeiPrintDayS)
        Me.GbxSaerch.Controls.Add(Me.Label3)
        Me.GbxSaerch.Controls.Add(Me.Label2)
        Me.GbxSaerch.Controls.Add(Me.CmbCustomerName)
        Me.GbxSaerch.Controls.Add(Me.Label1)
        Me.GbxSaerch.Font = New System.Drawing.Font("Yu Gothic UI", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GbxSaerch.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GbxSaerch.Location = New System.Drawing.Point(16, 81)
        Me.GbxSaerch.Margin = New System.Windows.Forms.Padding(4)
        Me.GbxSaerch.Name = "GbxSaerch"
        Me.GbxSaerch.Padding = New System.Windows.Forms.Padding(4)
        Me.GbxSaerch.Size = New System.Drawing.Size(1161, 170)
        Me.GbxSaerch.TabIndex = 33
        Me.GbxSaerch.TabStop = False
        Me.GbxSaerch.Text = "絞込み検索"
        '
        'BtnSearch
        '
        Me.BtnSearch.Font = New System.Drawing.Font("Yu Gothic UI", 13.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnSearch.Location = New System.Drawing.Point(876, 99)
        Me.BtnSearch.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnSearch.Name = "BtnSearch"
        Me.BtnSearch.Size = New System.Drawing.Size(140, 46)
        Me.BtnSearch.TabIndex = 7
        Me.BtnSearch.Text = "検索 (&S)"
        Me.BtnSearch.UseVisualStyleBackColor = True
        '
        'ChkSeiNoPrint
        '
        Me.ChkSeiNoPrint.AutoSize = True
        Me.ChkSeiNoPrint.Font = New System.Drawing.Font("Yu Gothic UI", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ChkSeiNoPrint.Location = New System.Drawing.Point(648, 77)
        Me.ChkSeiNoPrint.Margin = New System.Windows.Forms.Padding(4)
        Me.ChkSeiNoPrint.Name = "ChkSeiNoPrint"
        Me.ChkSeiNoPrint.Size = New System.Drawing.Size(135, 29)
        Me.ChkSeiNoPrint.TabIndex = 3
        Me.ChkSeiNoPrint.Text = "未発行を含む"
        Me.ChkSeiNoPrint.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Yu Gothic UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.Location = New System.Drawing.Point(421, 75)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(25, 29)
        Me.Label5.TabIndex = 43
        Me.Label5.Text = "～"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DtSeiPrintDayE
        '
        Me.DtSeiPrintDayE.CalendarFont = New System.Drawing.Font("Yu Gothic UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.DtSeiPrintDayE.Checked = False
        Me.DtSeiPrintDayE.Font = New System.Drawing.Font("Yu Gothic UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.DtSeiPrintDayE.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DtSeiPrintDayE.Location = New System.Drawing.Point(459, 73)
        Me.DtSeiPrintDayE.Margin = New System.Windows.Forms.Padding(4)
        Me.DtSeiPrintDayE.Name = "DtSeiPrintDayE"
        Me.DtSeiPrintDayE.ShowCheckBox = True
        Me.DtSeiPrintDayE.Size = New System.Drawing.Size(181, 34)
        Me.DtSeiPrintDayE.TabIndex = 2
        '
        'ChkNouNoPrint
        '
        Me.ChkNouNoPrint.AutoSize = True
        Me.ChkNouNoPrint.Font = New System.Drawing.Font("Yu Gothic UI", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ChkNouNoPrint.Location = New System.Drawing.Point(648, 122)
        Me.ChkNouNoPrint.Margin = New System.Windows.Forms.Padding(4)
        Me.ChkNouNoPrint.Name = "ChkNouNoPrint"
        Me.ChkNouNoPrint.Size = New System.Drawing.Size(135, 29)
        Me.ChkNouNoPrint.TabIndex = 6
        Me.ChkNouNoPrint.Text = "未発行を含む"
        Me.ChkNouNoPrint.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Yu Gothic UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.Location = New System.Drawing.Point(421, 118)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(25, 29)
        Me.Label6.TabIndex = 40
        Me.Label6.Text = "～"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DtNouPrintDayE
        '
        Me.DtNouPrintDayE.Checked = False
        Me.DtNouPrintDayE.Font = New System.Drawing.Font("Yu Gothic UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.DtNouPrintDayE.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DtNouPrintDayE.Location = New System.Drawing.Point(459, 115)
        Me.DtNouPrintDayE.Margin = New System.Windows.Forms.Padding(4)
        Me.DtNouPrintDayE.Name = "DtNouPrintDayE"
        Me.DtNouPrintDayE.ShowCheckBox = True
        Me.DtNouPrintDayE.Size = New System.Drawing.Size(181, 34)
        Me.DtNouPrintDayE.TabIndex = 5
        '
        'DtNouPrintDayS
        '
        Me.DtNouPrintDayS.Checked = False
        Me.DtNouPrintDayS.Font = New System.Drawing.Font("Yu Gothic UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.DtNouPrintDayS.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DtNouPrintDayS.Location = New System.Drawing.Point(232, 115)
        Me.DtNouPrintDayS.Margin = New System.Windows.Forms.Padding(4)
        Me.DtNouPrintDayS.Name = "DtNouPrintDayS"
        Me.DtNouPrintDayS.ShowCheckBox = True
        Me.DtNouPrintDayS.Size = New System.Drawing.Size(181, 34)
        Me.DtNouPrintDayS.TabIndex = 4
        '
        'DtSeiPrintDayS
        '
        Me.DtSeiPrintDayS.CalendarFont = New System.Drawing.Font("Yu Gothic UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.DtSeiPrintDayS.Checked = False
        Me.DtSeiPrintDayS.Font = New System.Drawing.Font("Yu Gothic UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.DtSeiPrintDayS.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DtSeiPrintDayS.Location = New System.Drawing.Point(232, 73)
        Me.DtSeiPrintDayS.Margin = New System.Windows.Forms.Padding(4)
        Me.DtSeiPrintDayS.Name = "DtSeiPrintDayS"
        Me.DtSeiPrintDayS.ShowCheckBox = True
        Me.DtSeiPrintDayS.Size = New System.Drawing.Size(181, 34)
        Me.DtSeiPrintDayS.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Yu Gothic UI", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(84, 121)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(140, 24)
        Me.Label3.TabIndex = 36
        Me.Label3.Text = "納品書発行日"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Yu Gothic UI", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(84, 78)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(140, 24)
        Me.Label2.TabIndex = 35
        Me.Label2.Text = "請求書発行日"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CmbCustomerName
        '
        Me.CmbCustomerName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbCustomerName.Font = New System.Drawing.Font("Yu Gothic UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CmbCustomerName.FormattingEnabled = True
        Me.CmbCustomerName.Items.AddRange(New Object() {"株式会社○○○○○○", "株式会社××××××", "株式会社□□□□□□", "株式会社△△△△△△", "有限会社××××", "有限会社○○○", "XXXXXXXXX.Co., Ltd", "XXXXXX.Inc"})
        Me.CmbCustomerName.Location = New System.Drawing.Point(232, 29)
        Me.CmbCustomerName.Margin = New System.Windows.Forms.Padding(4)
        Me.CmbCustomerName.Name = "CmbCustomerName"
        Me.CmbCustomerName.Size = New System.Drawing.Size(563, 36)
        Me.CmbCustomerName.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Yu Gothic UI", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(144, 35)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 24)
        Me.Label1.TabIndex = 33
        Me.Label1.Text = "顧客先"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BtnBack
        '
        Me.BtnBack.Font = New System.Drawing.Font("Yu Gothic UI", 13.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnBack.Location = New System.Drawing.Point(1040, 13)
        Me.BtnBack.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnBack.Name = "BtnBack"
        Me.BtnBack.Size = New System.Drawing.Size(140, 46)
        Me.BtnBack.TabIndex = 13
        Me.BtnBack.Text = "戻る (&B)"
        Me.BtnBack.UseVisualStyleBackColor = True
        '
        'SGuide
        '
        Me.SGuide.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.SGuide.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SGuideLabel})
        Me.SGuide.Location = New System.Drawing.Point(0, 650)
        Me.SGuide.Name = "SGuide"
        Me.SGuide.Padding = New System.Windows.Forms.Padding(1, 0, 19, 0)
        Me.SGuide.Size = New System.Drawing.Size(1193, 31)
        Me.SGuide.TabIndex = 34
        Me.SGuide.Text = "StatusStrip1"
        '
        'SGuideLabel
        '
        Me.SGuideLabel.Font = New System.Drawing.Font("Yu Gothic UI", 11.0!)
        Me.SGuideLabel.Name = "SGuideLabel"
        Me.SGuideLabel.Size = New System.Drawing.Size(62, 25)
        Me.SGuideLabel.Text = "Guide"
        '
        'DataView
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1193, 681)
        Me.Controls.Add(Me.SGuide)
        Me.Controls.Add(Me.BtnBack)
        Me.Controls.Add(Me.GbxSaerch)
        Me.Controls.Add(Me.BtnDel)
        Me.Controls.Add(Me.BtnAdd)
        Me.Controls.Add(Me.LstDenpyoList)
        Me.Controls.Add(Me.BtnTotalPrint)
        Me.Controls.Add(Me.BtnPrint)
        Me.Controls.Add(Me.Label4)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "DataView"
        Me.Text = "伝票データ一覧"
        Me.GbxSaerch.ResumeLayout(False)
        Me.GbxSaerch.PerformLayout()
        Me.SGuide.ResumeLayout(False)
        Me.SGuide.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label4 As Label
    Friend WithEvents BtnPrint As Button
    Friend WithEvents BtnTotalPrint As Button
    Friend WithEvents LstDenpyoList As ListView
    Friend WithEvents DocNo As ColumnHeader
    Friend WithEvents Subject As ColumnHeader
    Friend WithEvents CustomerName As ColumnHeader
    Friend WithEvents SeiPrintDay As ColumnHeader
    Friend WithEvents NouPrintDay As ColumnHeader
    Friend WithEvents BtnAdd As Button
    Friend WithEvents BtnDel As Button
    Private WithEvents GbxSaerch As GroupBox
    Friend WithEvents BtnSearch As Button
    Friend WithEvents ChkSeiNoPrint As CheckBox
    Friend WithEvents Label5 As Label
    Friend WithEvents DtSeiPrintDayE As DateTimePicker
    Friend WithEvents ChkNouNoPrint As CheckBox
    Friend WithEvents Label6 As Label
    Friend WithEvents DtNouPrintDayE As DateTimePicker
    Friend WithEvents DtNouPrintDayS As DateTimePicker
    Friend WithEvents DtSeiPrintDayS As DateTimePicker
    Friend WithEvents Label3 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents CmbCustomerName As ComboBox
    Friend WithEvents Label1 As Label
    Friend WithEvents BtnBack As Button
    Friend WithEvents SGuide As StatusStrip
    Friend WithEvents SGuideLabel As ToolStripStatusLabel
End Class
