<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Menu
    Inherits System.Windows.Forms.Form

    'Form は、コンポーネント一覧をクリーンアップするために dispose をオーバーライドします。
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Menu))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.BtnDataInput = New System.Windows.Forms.Button()
        Me.BtnCustomerMaster = New System.Windows.Forms.Button()
        Me.BtnProductMaster = New System.Windows.Forms.Button()
        Me.BtnLotMaster = New System.Windows.Forms.Button()
        Me.BtnEnd = New System.Windows.Forms.Button()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.SGuideLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.BtnRepCustomize = New System.Windows.Forms.Button()
        Me.BtnMyCompanyMaster = New System.Windows.Forms.Button()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Highlight
        Me.Label1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label1.Font = New System.Drawing.Font("Yu Gothic UI", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.Label1.Location = New System.Drawing.Point(16, 76)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(667, 40)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "メニュー"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label2.Font = New System.Drawing.Font("Yu Gothic UI", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(16, 11)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(545, 59)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "請求書登録・発行ツール"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Highlight
        Me.Label5.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label5.Font = New System.Drawing.Font("Yu Gothic UI", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.Label5.Location = New System.Drawing.Point(16, 218)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(667, 40)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "マスタ管理画面"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'BtnDataInput
        '
        Me.BtnDataInput.Font = New System.Drawing.Font("Yu Gothic UI", 13.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnDataInput.Location = New System.Drawing.Point(57, 128)
        Me.BtnDataInput.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnDataInput.Name = "BtnDataInput"
        Me.BtnDataInput.Size = New System.Drawing.Size(310, 60)
        Me.BtnDataInput.TabIndex = 0
        Me.BtnDataInput.Text = "伝票データ入力／伝票印刷"
        Me.BtnDataInput.UseVisualStyleBackColor = True
        '
        'BtnCustomerMaster
        '
        Me.BtnCustomerMaster.Font = New System.Drawing.Font("Yu Gothic UI", 13.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnCustomerMaster.Location = New System.Drawing.Point(57, 270)
        Me.BtnCustomerMaster.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnCustomerMaster.Name = "BtnCustomerMaster"
        Me.BtnCustomerMaster.Size = New System.Drawing.Size(200, 60)
        Me.BtnCustomerMaster.TabIndex = 2
        Me.BtnCustomerMaster.Text = "顧客マスタ管理"
        Me.BtnCustomerMaster.UseVisualStyleBackColor = True
        '
        'BtnProductMaster
        '
        Me.BtnProductMaster.Font = New System.Drawing.Font("Yu Gothic UI", 13.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnProductMaster.Location = New System.Drawing.Point(265, 270)
        Me.BtnProductMaster.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnProductMaster.Name = "BtnProductMaster"
        Me.BtnProductMaster.Size = New System.Drawing.Size(200, 60)
        Me.BtnProductMaster.TabIndex = 3
        Me.BtnProductMaster.Text = "商品マスタ管理"
        Me.BtnProductMaster.UseVisualStyleBackColor = True
        '
        'BtnLotMaster
        '
        Me.BtnLotMaster.Font = New System.Drawing.Font("Yu Gothic UI", 13.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnLotMaster.Location = New System.Drawing.Point(473, 270)
        Me.BtnLotMaster.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnLotMaster.Name = "BtnLotMaster"
        Me.BtnLotMaster.Size = New System.Drawing.Size(200, 60)
        Me.BtnLotMaster.TabIndex = 4
        Me.BtnLotMaster.Text = "製品マスタ管理"
        Me.BtnLotMaster.UseVisualStyleBackColor = True
        '
        'BtnEnd
        '
        Me.BtnEnd.Font = New System.Drawing.Font("Yu Gothic UI", 13.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnEnd.Location = New System.Drawing.Point(549, 13)
        Me.BtnEnd.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnEnd.Name = "BtnEnd"
        Me.BtnEnd.Size = New System.Drawing.Size(124, 50)
        Me.BtnEnd.TabIndex = 6
        Me.BtnEnd.Text = "終了"
        Me.BtnEnd.UseVisualStyleBackColor = True
        '
        'StatusStrip1
        '
        Me.StatusStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SGuideLabel})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 412)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Padding = New System.Windows.Forms.Padding(1, 0, 19, 0)
        Me.StatusStrip1.Size = New System.Drawing.Size(704, 31)
        Me.StatusStrip1.TabIndex = 11
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'SGuideLabel
        '
        Me.SGuideLabel.Font = New System.Drawing.Font("Yu Gothic UI", 11.0!)
        Me.SGuideLabel.Name = "SGuideLabel"
        Me.SGuideLabel.Size = New System.Drawing.Size(62, 25)
        Me.SGuideLabel.Text = "Guide"
        '
        'BtnRepCustomize
        '
        Me.BtnRepCustomize.Font = New System.Drawing.Font("Yu Gothic UI", 13.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnRepCustomize.Location = New System.Drawing.Point(473, 128)
        Me.BtnRepCustomize.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnRepCustomize.Name = "BtnRepCustomize"
        Me.BtnRepCustomize.Size = New System.Drawing.Size(200, 60)
        Me.BtnRepCustomize.TabIndex = 1
        Me.BtnRepCustomize.Text = "帳票カスタマイズ"
        Me.BtnRepCustomize.UseVisualStyleBackColor = True
        Me.BtnRepCustomize.Visible = False
        '
        'BtnMyCompanyMaster
        '
        Me.BtnMyCompanyMaster.Font = New System.Drawing.Font("Yu Gothic UI", 13.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnMyCompanyMaster.Location = New System.Drawing.Point(57, 338)
        Me.BtnMyCompanyMaster.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnMyCompanyMaster.Name = "BtnMyCompanyMaster"
        Me.BtnMyCompanyMaster.Size = New System.Drawing.Size(200, 60)
        Me.BtnMyCompanyMaster.TabIndex = 5
        Me.BtnMyCompanyMaster.Text = "自社マスタ登録"
        Me.BtnMyCompanyMaster.UseVisualStyleBackColor = True
        '
        'Menu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(704, 443)
        Me.Controls.Add(Me.BtnRepCustomize)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.BtnEnd)
        Me.Controls.Add(Me.BtnLotMaster)
        Me.Controls.Add(Me.BtnProductMaster)
        Me.Controls.Add(Me.BtnMyCompanyMaster)
        Me.Controls.Add(Me.BtnCustomerMaster)
        Me.Controls.Add(Me.BtnDataInput)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "Menu"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "請求書登録・発行ツール"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents BtnDataInput As Button
    Friend WithEvents BtnCustomerMaster As Button
    Friend WithEvents BtnProductMaster As Button
    Friend WithEvents BtnLotMaster As Button
    Friend WithEvents BtnEnd As Button
    Friend WithEvents StatusStrip1 As StatusStrip
    Friend WithEvents SGuideLabel As ToolStripStatusLabel
    Friend WithEvents BtnRepCustomize As Button
    Friend WithEvents BtnMyCompanyMaster As Button
End Class
