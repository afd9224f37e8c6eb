<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CustomerMaster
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
        Dim ListViewItem1 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"0001", "株式会社○○○○○○", "新潟県○○市○○町○○100番地"}, -1)
        Dim ListViewItem2 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"0002", "株式会社××××××", "長野県××市××1-2-3"}, -1)
        Dim ListViewItem3 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"0003", "株式会社□□□□□□", "東京都□□区□□□□1-2-34"}, -1)
        Dim ListViewItem4 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"0004", "株式会社△△△△△△", "東京都△△区△△△1町目12-3"}, -1)
        Dim ListViewItem5 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"0005", "有限会社××××", "新潟県××町××99-99"}, -1)
        Dim ListViewItem6 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"0006", "有限会社○○○", "新潟県○○市○○100-1"}, -1)
        Dim ListViewItem7 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"0007", "XXXXXXXXX.Co., Ltd", "XXXXX, XXXXX, XXXXX, 1-23"}, -1)
        Dim ListViewItem8 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"0008", "XXXXXX.Inc", "XXXX, XXXXX, XXXX, XXXX, 1-2-3"}, -1)
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CustomerMaster))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TxtCompanyNo = New System.Windows.Forms.TextBox()
        Me.TxtCompanyName = New System.Windows.Forms.TextBox()
        Me.TxtStaff = New System.Windows.Forms.TextBox()
        Me.TxtAddress = New System.Windows.Forms.TextBox()
        Me.TxtPostalCode = New System.Windows.Forms.TextBox()
        Me.TxtPhoneNumber = New System.Windows.Forms.TextBox()
        Me.BtnDelete = New System.Windows.Forms.Button()
        Me.BtnUpdate = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.LstClientList = New System.Windows.Forms.ListView()
        Me.CustomerNo = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CustomerName = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Address = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.BtnBack = New System.Windows.Forms.Button()
        Me.BtnClear = New System.Windows.Forms.Button()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.SGuideLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Yu Gothic UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(28, 72)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(92, 24)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "顧客No."
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Yu Gothic UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(328, 72)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 24)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "会社名"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Yu Gothic UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(308, 114)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(100, 24)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "担当者名"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Yu Gothic UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.Location = New System.Drawing.Point(20, 114)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(100, 24)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "郵便番号"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Yu Gothic UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.Location = New System.Drawing.Point(348, 156)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(60, 24)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "住所"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Yu Gothic UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.Location = New System.Drawing.Point(20, 156)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(100, 24)
        Me.Label6.TabIndex = 7
        Me.Label6.Text = "電話番号"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtCompanyNo
        '
        Me.TxtCompanyNo.Enabled = False
        Me.TxtCompanyNo.Font = New System.Drawing.Font("Yu Gothic UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtCompanyNo.Location = New System.Drawing.Point(128, 67)
        Me.TxtCompanyNo.Margin = New System.Windows.Forms.Padding(4)
        Me.TxtCompanyNo.Name = "TxtCompanyNo"
        Me.TxtCompanyNo.Size = New System.Drawing.Size(173, 34)
        Me.TxtCompanyNo.TabIndex = 0
        Me.TxtCompanyNo.Text = "(新規作成)"
        '
        'TxtCompanyName
        '
        Me.TxtCompanyName.Font = New System.Drawing.Font("Yu Gothic UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtCompanyName.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.TxtCompanyName.Location = New System.Drawing.Point(416, 67)
        Me.TxtCompanyName.Margin = New System.Windows.Forms.Padding(4)
        Me.TxtCompanyName.MaxLength = 50
        Me.TxtCompanyName.Name = "TxtCompanyName"
        Me.TxtCompanyName.Size = New System.Drawing.Size(599, 34)
        Me.TxtCompanyName.TabIndex = 1
        '
        'TxtStaff
        '
        Me.TxtStaff.Font = New System.Drawing.Font("Yu Gothic UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtStaff.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.TxtStaff.Location = New System.Drawing.Point(416, 109)
        Me.TxtStaff.Margin = New System.Windows.Forms.Padding(4)
        Me.TxtStaff.MaxLength = 60
        Me.TxtStaff.Name = "TxtStaff"
        Me.TxtStaff.Size = New System.Drawing.Size(243, 34)
        Me.TxtStaff.TabIndex = 2
        '
        'TxtAddress
        '
        Me.TxtAddress.Font = New System.Drawing.Font("Yu Gothic UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtAddress.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.TxtAddress.Location = New System.Drawing.Point(416, 151)
        Me.TxtAddress.Margin = New System.Windows.Forms.Padding(4)
        Me.TxtAddress.MaxLength = 160
        Me.TxtAddress.Multiline = True
        Me.TxtAddress.Name = "TxtAddress"
        Me.TxtAddress.Size = New System.Drawing.Size(599, 64)
        Me.TxtAddress.TabIndex = 5
        '
        'TxtPostalCode
        '
        Me.TxtPostalCode.Font = New System.Drawing.Font("Yu Gothic UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtPostalCode.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtPostalCode.Location = New System.Drawing.Point(128, 109)
        Me.TxtPostalCode.Margin = New System.Windows.Forms.Padding(4)
        Me.TxtPostalCode.MaxLength = 8
        Me.TxtPostalCode.Name = "TxtPostalCode"
        Me.TxtPostalCode.Size = New System.Drawing.Size(173, 34)
        Me.TxtPostalCode.TabIndex = 3
        '
        'TxtPhoneNumber
        '
        Me.TxtPhoneNumber.Font = New System.Drawing.Font("Yu Gothic UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtPhoneNumber.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtPhoneNumber.Location = New System.Drawing.Point(128, 151)
        Me.TxtPhoneNumber.Margin = New System.Windows.Forms.Padding(4)
        Me.TxtPhoneNumber.MaxLength = 15
        Me.TxtPhoneNumber.Name = "TxtPhoneNumber"
        Me.TxtPhoneNumber.Size = New System.Drawing.Size(173, 34)
        Me.TxtPhoneNumber.TabIndex = 4
        '
        'BtnDelete
        '
        Me.BtnDelete.Font = New System.Drawing.Font("Yu Gothic UI", 13.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnDelete.Location = New System.Drawing.Point(875, 223)
        Me.BtnDelete.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnDelete.Name = "BtnDelete"
        Me.BtnDelete.Size = New System.Drawing.Size(140, 46)
        Me.BtnDelete.TabIndex = 8
        Me.BtnDelete.Text = "削除 (&D)"
        Me.BtnDelete.UseVisualStyleBackColor = True
        '
        'BtnUpdate
        '
        Me.BtnUpdate.Font = New System.Drawing.Font("Yu Gothic UI", 13.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnUpdate.Location = New System.Drawing.Point(727, 223)
        Me.BtnUpdate.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnUpdate.Name = "BtnUpdate"
        Me.BtnUpdate.Size = New System.Drawing.Size(140, 46)
        Me.BtnUpdate.TabIndex = 7
        Me.BtnUpdate.Text = "更新 (&U)"
        Me.BtnUpdate.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label7.Location = New System.Drawing.Point(24, 289)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(985, 1)
        Me.Label7.TabIndex = 16
        '
        'LstClientList
        '
        Me.LstClientList.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.CustomerNo, Me.CustomerName, Me.Address})
        Me.LstClientList.Font = New System.Drawing.Font("Yu Gothic UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LstClientList.FullRowSelect = True
        Me.LstClientList.GridLines = True
        Me.LstClientList.HideSelection = False
        Me.LstClientList.Items.AddRange(New System.Windows.Forms.ListViewItem() {ListViewItem1, ListViewItem2, ListViewItem3, ListViewItem4, ListViewItem5, ListViewItem6, ListViewItem7, ListViewItem8})
        Me.LstClientList.Location = New System.Drawing.Point(24, 309)
        Me.LstClientList.Margin = New System.Windows.Forms.Padding(4)
        Me.LstClientList.MultiSelect = False
        Me.LstClientList.Name = "LstClientList"
        Me.LstClientList.Size = New System.Drawing.Size(987, 328)
        Me.LstClientList.TabIndex = 9
        Me.LstClientList.UseCompatibleStateImageBehavior = False
        Me.LstClientList.View = System.Windows.Forms.View.Details
        '
        'CustomerNo
        '
        Me.CustomerNo.Text = "顧客No."
        Me.CustomerNo.Width = 80
        '
        'CustomerName
        '
        Me.CustomerName.Text = "会社名"
        Me.CustomerName.Width = 360
        '
        'Address
        '
        Me.Address.Text = "住所"
        Me.Address.Width = 460
        '
        'BtnBack
        '
        Me.BtnBack.Font = New System.Drawing.Font("Yu Gothic UI", 13.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnBack.Location = New System.Drawing.Point(885, 13)
        Me.BtnBack.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnBack.Name = "BtnBack"
        Me.BtnBack.Size = New System.Drawing.Size(130, 46)
        Me.BtnBack.TabIndex = 10
        Me.BtnBack.Text = "戻る (&B)"
        Me.BtnBack.UseVisualStyleBackColor = True
        '
        'BtnClear
        '
        Me.BtnClear.Font = New System.Drawing.Font("Yu Gothic UI", 13.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnClear.Location = New System.Drawing.Point(579, 223)
        Me.BtnClear.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnClear.Name = "BtnClear"
        Me.BtnClear.Size = New System.Drawing.Size(140, 46)
        Me.BtnClear.TabIndex = 6
        Me.BtnClear.Text = "クリア (&C)"
        Me.BtnClear.UseVisualStyleBackColor = True
        '
        'StatusStrip1
        '
        Me.StatusStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SGuideLabel})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 652)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Padding = New System.Windows.Forms.Padding(1, 0, 13, 0)
        Me.StatusStrip1.Size = New System.Drawing.Size(1032, 31)
        Me.StatusStrip1.TabIndex = 37
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'SGuideLabel
        '
        Me.SGuideLabel.Font = New System.Drawing.Font("Yu Gothic UI", 11.0!)
        Me.SGuideLabel.Name = "SGuideLabel"
        Me.SGuideLabel.Size = New System.Drawing.Size(62, 25)
        Me.SGuideLabel.Text = "Guide"
        '
        'CustomerMaster
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1032, 683)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.BtnClear)
        Me.Controls.Add(Me.BtnBack)
        Me.Controls.Add(Me.LstClientList)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.BtnDelete)
        Me.Controls.Add(Me.BtnUpdate)
        Me.Controls.Add(Me.TxtPhoneNumber)
        Me.Controls.Add(Me.TxtPostalCode)
        Me.Controls.Add(Me.TxtAddress)
        Me.Controls.Add(Me.TxtStaff)
        Me.Controls.Add(Me.TxtCompanyName)
        Me.Controls.Add(Me.TxtCompanyNo)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "CustomerMaster"
        Me.Text = "顧客マスタ管理"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents TxtCompanyNo As TextBox
    Friend WithEvents TxtCompanyName As TextBox
    Friend WithEvents TxtStaff As TextBox
    Friend WithEvents TxtAddress As TextBox
    Friend WithEvents TxtPostalCode As TextBox
    Friend WithEvents TxtPhoneNumber As TextBox
    Friend WithEvents BtnDelete As Button
    Friend WithEvents BtnUpdate As Button
    Friend WithEvents Label7 As Label
    Friend WithEvents LstClientList As ListView
    Friend WithEvents CustomerNo As ColumnHeader
    Friend WithEvents CustomerName As ColumnHeader
    Friend WithEvents Address As ColumnHeader
    Friend WithEvents BtnBack As Button
    Friend WithEvents BtnClear As Button
    Friend WithEvents StatusStrip1 As StatusStrip
    Friend WithEvents SGuideLabel As ToolStripStatusLabel
End Class
