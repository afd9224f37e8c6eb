<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MyCompanyMaster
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MyCompanyMaster))
        Me.LblMyCompanyName = New System.Windows.Forms.Label()
        Me.TxtMyCompanyName = New System.Windows.Forms.TextBox()
        Me.LblInvoiceNumber = New System.Windows.Forms.Label()
        Me.TxtInvoiceNumber = New System.Windows.Forms.TextBox()
        Me.LblMyPostalCode = New System.Windows.Forms.Label()
        Me.TxtMyPostalCode = New System.Windows.Forms.TextBox()
        Me.LblMyAddress = New System.Windows.Forms.Label()
        Me.TxtMyPhoneNumber = New System.Windows.Forms.TextBox()
        Me.LblPhoneNumber = New System.Windows.Forms.Label()
        Me.TxtMyAddress = New System.Windows.Forms.TextBox()
        Me.LblMyFaxNumber = New System.Windows.Forms.Label()
        Me.TxtMyFaxNumber = New System.Windows.Forms.TextBox()
        Me.LblEmailAddress = New System.Windows.Forms.Label()
        Me.TxtMyEmailAddress = New System.Windows.Forms.TextBox()
        Me.LblMyStaff = New System.Windows.Forms.Label()
        Me.TxtMyStaff = New System.Windows.Forms.TextBox()
        Me.BtnBack = New System.Windows.Forms.Button()
        Me.BtnUpdate = New System.Windows.Forms.Button()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.SGuideLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.CmbSalesTaxRate = New System.Windows.Forms.ComboBox()
        Me.LblMySalesTaxRateNumber = New System.Windows.Forms.Label()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'LblMyCompanyName
        '
        Me.LblMyCompanyName.Font = New System.Drawing.Font("Yu Gothic UI", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblMyCompanyName.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LblMyCompanyName.Location = New System.Drawing.Point(113, 77)
        Me.LblMyCompanyName.Name = "LblMyCompanyName"
        Me.LblMyCompanyName.Size = New System.Drawing.Size(150, 25)
        Me.LblMyCompanyName.TabIndex = 0
        Me.LblMyCompanyName.Text = "請求元会社名"
        Me.LblMyCompanyName.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtMyCompanyName
        '
        Me.TxtMyCompanyName.Font = New System.Drawing.Font("Yu Gothic UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtMyCompanyName.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.TxtMyCompanyName.Location = New System.Drawing.Point(270, 71)
        Me.TxtMyCompanyName.Margin = New System.Windows.Forms.Padding(4)
        Me.TxtMyCompanyName.MaxLength = 50
        Me.TxtMyCompanyName.Name = "TxtMyCompanyName"
        Me.TxtMyCompanyName.Size = New System.Drawing.Size(599, 34)
        Me.TxtMyCompanyName.TabIndex = 0
        '
        'LblInvoiceNumber
        '
        Me.LblInvoiceNumber.Font = New System.Drawing.Font("Yu Gothic UI", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblInvoiceNumber.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LblInvoiceNumber.Location = New System.Drawing.Point(6, 119)
        Me.LblInvoiceNumber.Name = "LblInvoiceNumber"
        Me.LblInvoiceNumber.Size = New System.Drawing.Size(257, 25)
        Me.LblInvoiceNumber.TabIndex = 0
        Me.LblInvoiceNumber.Text = "適格請求書発行事業者番号"
        Me.LblInvoiceNumber.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtInvoiceNumber
        '
        Me.TxtInvoiceNumber.Font = New System.Drawing.Font("Yu Gothic UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtInvoiceNumber.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtInvoiceNumber.Location = New System.Drawing.Point(270, 113)
        Me.TxtInvoiceNumber.Margin = New System.Windows.Forms.Padding(4)
        Me.TxtInvoiceNumber.MaxLength = 14
        Me.TxtInvoiceNumber.Name = "TxtInvoiceNumber"
        Me.TxtInvoiceNumber.Size = New System.Drawing.Size(292, 34)
        Me.TxtInvoiceNumber.TabIndex = 1
        '
        'LblMyPostalCode
        '
        Me.LblMyPostalCode.Font = New System.Drawing.Font("Yu Gothic UI", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblMyPostalCode.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LblMyPostalCode.Location = New System.Drawing.Point(111, 161)
        Me.LblMyPostalCode.Name = "LblMyPostalCode"
        Me.LblMyPostalCode.Size = New System.Drawing.Size(152, 25)
        Me.LblMyPostalCode.TabIndex = 0
        Me.LblMyPostalCode.Text = "自社郵便番号"
        Me.LblMyPostalCode.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtMyPostalCode
        '
        Me.TxtMyPostalCode.Font = New System.Drawing.Font("Yu Gothic UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtMyPostalCode.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtMyPostalCode.Location = New System.Drawing.Point(270, 155)
        Me.TxtMyPostalCode.Margin = New System.Windows.Forms.Padding(4)
        Me.TxtMyPostalCode.MaxLength = 8
        Me.TxtMyPostalCode.Name = "TxtMyPostalCode"
        Me.TxtMyPostalCode.Size = New System.Drawing.Size(172, 34)
        Me.TxtMyPostalCode.TabIndex = 2
        '
        'LblMyAddress
        '
        Me.LblMyAddress.Font = New System.Drawing.Font("Yu Gothic UI", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblMyAddress.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LblMyAddress.Location = New System.Drawing.Point(153, 197)
        Me.LblMyAddress.Name = "LblMyAddress"
        Me.LblMyAddress.Size = New System.Drawing.Size(110, 25)
        Me.LblMyAddress.TabIndex = 0
        Me.LblMyAddress.Text = "自社住所"
        Me.LblMyAddress.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtMyPhoneNumber
        '
        Me.TxtMyPhoneNumber.Font = New System.Drawing.Font("Yu Gothic UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtMyPhoneNumber.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtMyPhoneNumber.Location = New System.Drawing.Point(270, 269)
        Me.TxtMyPhoneNumber.Margin = New System.Windows.Forms.Padding(4)
        Me.TxtMyPhoneNumber.MaxLength = 15
        Me.TxtMyPhoneNumber.Name = "TxtMyPhoneNumber"
        Me.TxtMyPhoneNumber.Size = New System.Drawing.Size(172, 34)
        Me.TxtMyPhoneNumber.TabIndex = 4
        '
        'LblPhoneNumber
        '
        Me.LblPhoneNumber.Font = New System.Drawing.Font("Yu Gothic UI", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblPhoneNumber.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LblPhoneNumber.Location = New System.Drawing.Point(119, 275)
        Me.LblPhoneNumber.Name = "LblPhoneNumber"
        Me.LblPhoneNumber.Size = New System.Drawing.Size(144, 25)
        Me.LblPhoneNumber.TabIndex = 0
        Me.LblPhoneNumber.Text = "自社電話番号"
        Me.LblPhoneNumber.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtMyAddress
        '
        Me.TxtMyAddress.Font = New System.Drawing.Font("Yu Gothic UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtMyAddress.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.TxtMyAddress.Location = New System.Drawing.Point(270, 197)
        Me.TxtMyAddress.Margin = New System.Windows.Forms.Padding(4)
        Me.TxtMyAddress.MaxLength = 160
        Me.TxtMyAddress.Multiline = True
        Me.TxtMyAddress.Name = "TxtMyAddress"
        Me.TxtMyAddress.Size = New System.Drawing.Size(599, 64)
        Me.TxtMyAddress.TabIndex = 3
        '
        'LblMyFaxNumber
        '
        Me.LblMyFaxNumber.Font = New System.Drawing.Font("Yu Gothic UI", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblMyFaxNumber.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LblMyFaxNumber.Location = New System.Drawing.Point(116, 317)
        Me.LblMyFaxNumber.Name = "LblMyFaxNumber"
        Me.LblMyFaxNumber.Size = New System.Drawing.Size(147, 25)
        Me.LblMyFaxNumber.TabIndex = 0
        Me.LblMyFaxNumber.Text = "自社FAX番号"
        Me.LblMyFaxNumber.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtMyFaxNumber
        '
        Me.TxtMyFaxNumber.Font = New System.Drawing.Font("Yu Gothic UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtMyFaxNumber.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtMyFaxNumber.Location = New System.Drawing.Point(270, 311)
        Me.TxtMyFaxNumber.Margin = New System.Windows.Forms.Padding(4)
        Me.TxtMyFaxNumber.MaxLength = 15
        Me.TxtMyFaxNumber.Name = "TxtMyFaxNumber"
        Me.TxtMyFaxNumber.Size = New System.Drawing.Size(172, 34)
        Me.TxtMyFaxNumber.TabIndex = 5
        '
        'LblEmailAddress
        '
        Me.LblEmailAddress.Font = New System.Drawing.Font("Yu Gothic UI", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblEmailAddress.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LblEmailAddress.Location = New System.Drawing.Point(468, 275)
        Me.LblEmailAddress.Name = "LblEmailAddress"
        Me.LblEmailAddress.Size = New System.Drawing.Size(167, 25)
        Me.LblEmailAddress.TabIndex = 0
        Me.LblEmailAddress.Text = "自社メールアドレス"
        Me.LblEmailAddress.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtMyEmailAddress
        '
        Me.TxtMyEmailAddress.Font = New System.Drawing.Font("Yu Gothic UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtMyEmailAddress.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtMyEmailAddress.Location = New System.Drawing.Point(642, 269)
        Me.TxtMyEmailAddress.Margin = New System.Windows.Forms.Padding(4)
        Me.TxtMyEmailAddress.MaxLength = 254
        Me.TxtMyEmailAddress.Name = "TxtMyEmailAddress"
        Me.TxtMyEmailAddress.Size = New System.Drawing.Size(227, 34)
        Me.TxtMyEmailAddress.TabIndex = 6
        '
        'LblMyStaff
        '
        Me.LblMyStaff.Font = New System.Drawing.Font("Yu Gothic UI", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblMyStaff.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LblMyStaff.Location = New System.Drawing.Point(506, 317)
        Me.LblMyStaff.Name = "LblMyStaff"
        Me.LblMyStaff.Size = New System.Drawing.Size(129, 25)
        Me.LblMyStaff.TabIndex = 0
        Me.LblMyStaff.Text = "自社担当者"
        Me.LblMyStaff.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtMyStaff
        '
        Me.TxtMyStaff.Font = New System.Drawing.Font("Yu Gothic UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtMyStaff.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.TxtMyStaff.Location = New System.Drawing.Point(642, 311)
        Me.TxtMyStaff.Margin = New System.Windows.Forms.Padding(4)
        Me.TxtMyStaff.MaxLength = 60
        Me.TxtMyStaff.Name = "TxtMyStaff"
        Me.TxtMyStaff.Size = New System.Drawing.Size(227, 34)
        Me.TxtMyStaff.TabIndex = 7
        '
        'BtnBack
        '
        Me.BtnBack.Font = New System.Drawing.Font("Yu Gothic UI", 13.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnBack.Location = New System.Drawing.Point(729, 13)
        Me.BtnBack.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnBack.Name = "BtnBack"
        Me.BtnBack.Size = New System.Drawing.Size(140, 46)
        Me.BtnBack.TabIndex = 10
        Me.BtnBack.Text = "戻る (&B)"
        Me.BtnBack.UseVisualStyleBackColor = True
        '
        'BtnUpdate
        '
        Me.BtnUpdate.Font = New System.Drawing.Font("Yu Gothic UI", 13.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnUpdate.Location = New System.Drawing.Point(729, 356)
        Me.BtnUpdate.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnUpdate.Name = "BtnUpdate"
        Me.BtnUpdate.Size = New System.Drawing.Size(140, 46)
        Me.BtnUpdate.TabIndex = 9
        Me.BtnUpdate.Text = "更新 (&U)"
        Me.BtnUpdate.UseVisualStyleBackColor = True
        '
        'StatusStrip1
        '
        Me.StatusStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SGuideLabel})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 412)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Padding = New System.Windows.Forms.Padding(1, 0, 13, 0)
        Me.StatusStrip1.Size = New System.Drawing.Size(882, 31)
        Me.StatusStrip1.TabIndex = 38
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'SGuideLabel
        '
        Me.SGuideLabel.Font = New System.Drawing.Font("Yu Gothic UI", 11.0!)
        Me.SGuideLabel.Name = "SGuideLabel"
        Me.SGuideLabel.Size = New System.Drawing.Size(62, 25)
        Me.SGuideLabel.Text = "Guide"
        '
        'CmbSalesTaxRate
        '
        Me.CmbSalesTaxRate.DropDownWidth = 80
        Me.CmbSalesTaxRate.Font = New System.Drawing.Font("Yu Gothic UI", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CmbSalesTaxRate.FormattingEnabled = True
        Me.CmbSalesTaxRate.Location = New System.Drawing.Point(270, 351)
        Me.CmbSalesTaxRate.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.CmbSalesTaxRate.Name = "CmbSalesTaxRate"
        Me.CmbSalesTaxRate.Size = New System.Drawing.Size(87, 33)
        Me.CmbSalesTaxRate.TabIndex = 8
        '
        'LblMySalesTaxRateNumber
        '
        Me.LblMySalesTaxRateNumber.Font = New System.Drawing.Font("Yu Gothic UI", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblMySalesTaxRateNumber.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LblMySalesTaxRateNumber.Location = New System.Drawing.Point(121, 354)
        Me.LblMySalesTaxRateNumber.Name = "LblMySalesTaxRateNumber"
        Me.LblMySalesTaxRateNumber.Size = New System.Drawing.Size(143, 25)
        Me.LblMySalesTaxRateNumber.TabIndex = 40
        Me.LblMySalesTaxRateNumber.Text = "基本税率(%)"
        Me.LblMySalesTaxRateNumber.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'MyCompanyMaster
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(882, 443)
        Me.Controls.Add(Me.LblMySalesTaxRateNumber)
        Me.Controls.Add(Me.CmbSalesTaxRate)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.BtnUpdate)
        Me.Controls.Add(Me.BtnBack)
        Me.Controls.Add(Me.TxtMyAddress)
        Me.Controls.Add(Me.TxtMyStaff)
        Me.Controls.Add(Me.TxtMyFaxNumber)
        Me.Controls.Add(Me.TxtMyEmailAddress)
        Me.Controls.Add(Me.TxtMyPhoneNumber)
        Me.Controls.Add(Me.TxtMyPostalCode)
        Me.Controls.Add(Me.TxtInvoiceNumber)
        Me.Controls.Add(Me.TxtMyCompanyName)
        Me.Controls.Add(Me.LblMyStaff)
        Me.Controls.Add(Me.LblMyFaxNumber)
        Me.Controls.Add(Me.LblEmailAddress)
        Me.Controls.Add(Me.LblPhoneNumber)
        Me.Controls.Add(Me.LblMyAddress)
        Me.Controls.Add(Me.LblMyPostalCode)
        Me.Controls.Add(Me.LblInvoiceNumber)
        Me.Controls.Add(Me.LblMyCompanyName)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "MyCompanyMaster"
        Me.Text = "自社マスタ登録"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents LblMyCompanyName As Label
    Friend WithEvents TxtMyCompanyName As TextBox
    Friend WithEvents LblInvoiceNumber As Label
    Friend WithEvents TxtInvoiceNumber As TextBox
    Friend WithEvents LblMyPostalCode As Label
    Friend WithEvents TxtMyPostalCode As TextBox
    Friend WithEvents LblMyAddress As Label
    Friend WithEvents TxtMyPhoneNumber As TextBox
    Friend WithEvents LblPhoneNumber As Label
    Friend WithEvents TxtMyAddress As TextBox
    Friend WithEvents LblMyFaxNumber As Label
    Friend WithEvents TxtMyFaxNumber As TextBox
    Friend WithEvents LblEmailAddress As Label
    Friend WithEvents TxtMyEmailAddress As TextBox
    Friend WithEvents LblMyStaff As Label
    Friend WithEvents TxtMyStaff As TextBox
    Friend WithEvents BtnBack As Button
    Friend WithEvents BtnUpdate As Button
    Friend WithEvents StatusStrip1 As StatusStrip
    Friend WithEvents SGuideLabel As ToolStripStatusLabel
    Friend WithEvents CmbSalesTaxRate As ComboBox
    Friend WithEvents LblMySalesTaxRateNumber As Label
End Class
