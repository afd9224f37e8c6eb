<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RepCustomize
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(RepCustomize))
        Me.TxtRepName = New System.Windows.Forms.TextBox()
        Me.TxtRepFileName = New System.Windows.Forms.TextBox()
        Me.BtnRepFileName = New System.Windows.Forms.Button()
        Me.BtnGetCellName = New System.Windows.Forms.Button()
        Me.BtnUpdate = New System.Windows.Forms.Button()
        Me.BtnCancel = New System.Windows.Forms.Button()
        Me.BtnBack = New System.Windows.Forms.Button()
        Me.CmbRepNo = New System.Windows.Forms.ComboBox()
        Me.CmbRepType = New System.Windows.Forms.ComboBox()
        Me.BtnClear = New System.Windows.Forms.Button()
        Me.SGuideStrip = New System.Windows.Forms.StatusStrip()
        Me.SGuideLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.LblRepNo = New System.Windows.Forms.Label()
        Me.LblRepName = New System.Windows.Forms.Label()
        Me.LblRepType = New System.Windows.Forms.Label()
        Me.LblRepFileName = New System.Windows.Forms.Label()
        Me.DataGridViewDB = New Invoicing.DataGridViewEx()
        Me.CellName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DBOutput = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.DataGridView = New Invoicing.DataGridViewEx()
        Me.CelName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OutPut = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.meisaiNum = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SGuideStrip.SuspendLayout()
        CType(Me.DataGridViewDB, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TxtRepName
        '
        Me.TxtRepName.Font = New System.Drawing.Font("Yu Gothic UI", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtRepName.Location = New System.Drawing.Point(508, 58)
        Me.TxtRepName.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.TxtRepName.Name = "TxtRepName"
        Me.TxtRepName.Size = New System.Drawing.Size(256, 31)
        Me.TxtRepName.TabIndex = 1
        '
        'TxtRepFileName
        '
        Me.TxtRepFileName.Font = New System.Drawing.Font("Yu Gothic UI", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtRepFileName.Location = New System.Drawing.Point(142, 139)
        Me.TxtRepFileName.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.TxtRepFileName.Name = "TxtRepFileName"
        Me.TxtRepFileName.Size = New System.Drawing.Size(565, 31)
        Me.TxtRepFileName.TabIndex = 4
        '
        'BtnRepFileName
        '
        Me.BtnRepFileName.Font = New System.Drawing.Font("Yu Gothic UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnRepFileName.Location = New System.Drawing.Point(715, 141)
        Me.BtnRepFileName.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.BtnRepFileName.Name = "BtnRepFileName"
        Me.BtnRepFileName.Size = New System.Drawing.Size(29, 30)
        Me.BtnRepFileName.TabIndex = 5
        Me.BtnRepFileName.Text = "…"
        Me.BtnRepFileName.UseVisualStyleBackColor = True
        '
        'BtnGetCellName
        '
        Me.BtnGetCellName.Font = New System.Drawing.Font("Yu Gothic UI", 13.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnGetCellName.Location = New System.Drawing.Point(632, 342)
        Me.BtnGetCellName.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.BtnGetCellName.Name = "BtnGetCellName"
        Me.BtnGetCellName.Size = New System.Drawing.Size(180, 50)
        Me.BtnGetCellName.TabIndex = 6
        Me.BtnGetCellName.Text = "セル名称取得"
        Me.BtnGetCellName.UseVisualStyleBackColor = True
        '
        'BtnUpdate
        '
        Me.BtnUpdate.Font = New System.Drawing.Font("Yu Gothic UI", 13.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnUpdate.Location = New System.Drawing.Point(672, 474)
        Me.BtnUpdate.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.BtnUpdate.Name = "BtnUpdate"
        Me.BtnUpdate.Size = New System.Drawing.Size(140, 46)
        Me.BtnUpdate.TabIndex = 8
        Me.BtnUpdate.Text = "更新 (&U)"
        Me.BtnUpdate.UseVisualStyleBackColor = True
        '
        'BtnCancel
        '
        Me.BtnCancel.Font = New System.Drawing.Font("Yu Gothic UI", 13.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnCancel.Location = New System.Drawing.Point(820, 474)
        Me.BtnCancel.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(140, 46)
        Me.BtnCancel.TabIndex = 9
        Me.BtnCancel.Text = "キャンセル"
        Me.BtnCancel.UseVisualStyleBackColor = True
        '
        'BtnBack
        '
        Me.BtnBack.Font = New System.Drawing.Font("Yu Gothic UI", 13.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnBack.Location = New System.Drawing.Point(825, 12)
        Me.BtnBack.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.BtnBack.Name = "BtnBack"
        Me.BtnBack.Size = New System.Drawing.Size(140, 46)
        Me.BtnBack.TabIndex = 10
        Me.BtnBack.Text = "戻る (&B)"
        Me.BtnBack.UseVisualStyleBackColor = True
        '
        'CmbRepNo
        '
        Me.CmbRepNo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbRepNo.Font = New System.Drawing.Font("Yu Gothic UI", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CmbRepNo.FormattingEnabled = True
        Me.CmbRepNo.Location = New System.Drawing.Point(142, 61)
        Me.CmbRepNo.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.CmbRepNo.Name = "CmbRepNo"
        Me.CmbRepNo.Size = New System.Drawing.Size(278, 33)
        Me.CmbRepNo.TabIndex = 0
        '
        'CmbRepType
        '
        Me.CmbRepType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbRepType.Font = New System.Drawing.Font("Yu Gothic UI", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CmbRepType.FormattingEnabled = True
        Me.CmbRepType.Items.AddRange(New Object() {"0：請求書", "1：納品書", "2：合計表"})
        Me.CmbRepType.Location = New System.Drawing.Point(142, 100)
        Me.CmbRepType.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.CmbRepType.Name = "CmbRepType"
        Me.CmbRepType.Size = New System.Drawing.Size(278, 33)
        Me.CmbRepType.TabIndex = 3
        '
        'BtnClear
        '
        Me.BtnClear.Font = New System.Drawing.Font("Yu Gothic UI", 13.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnClear.Location = New System.Drawing.Point(763, 124)
        Me.BtnClear.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.BtnClear.Name = "BtnClear"
        Me.BtnClear.Size = New System.Drawing.Size(140, 46)
        Me.BtnClear.TabIndex = 2
        Me.BtnClear.Text = "クリア (&C)"
        Me.BtnClear.UseVisualStyleBackColor = True
        '
        'SGuideStrip
        '
        Me.SGuideStrip.Font = New System.Drawing.Font("Yu Gothic UI", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SGuideStrip.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.SGuideStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SGuideLabel})
        Me.SGuideStrip.Location = New System.Drawing.Point(0, 553)
        Me.SGuideStrip.Name = "SGuideStrip"
        Me.SGuideStrip.Padding = New System.Windows.Forms.Padding(2, 0, 18, 0)
        Me.SGuideStrip.Size = New System.Drawing.Size(978, 31)
        Me.SGuideStrip.TabIndex = 13
        Me.SGuideStrip.Text = "Guide"
        '
        'SGuideLabel
        '
        Me.SGuideLabel.Name = "SGuideLabel"
        Me.SGuideLabel.Size = New System.Drawing.Size(62, 25)
        Me.SGuideLabel.Text = "Guide"
        '
        'LblRepNo
        '
        Me.LblRepNo.AutoSize = True
        Me.LblRepNo.Font = New System.Drawing.Font("Yu Gothic UI", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblRepNo.Location = New System.Drawing.Point(64, 64)
        Me.LblRepNo.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LblRepNo.Name = "LblRepNo"
        Me.LblRepNo.Size = New System.Drawing.Size(72, 25)
        Me.LblRepNo.TabIndex = 15
        Me.LblRepNo.Text = "帳票No"
        Me.LblRepNo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblRepName
        '
        Me.LblRepName.AutoSize = True
        Me.LblRepName.Font = New System.Drawing.Font("Yu Gothic UI", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblRepName.Location = New System.Drawing.Point(436, 61)
        Me.LblRepName.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LblRepName.Name = "LblRepName"
        Me.LblRepName.Size = New System.Drawing.Size(66, 25)
        Me.LblRepName.TabIndex = 15
        Me.LblRepName.Text = "帳票名"
        Me.LblRepName.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblRepType
        '
        Me.LblRepType.AutoSize = True
        Me.LblRepType.Font = New System.Drawing.Font("Yu Gothic UI", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblRepType.Location = New System.Drawing.Point(47, 103)
        Me.LblRepType.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LblRepType.Name = "LblRepType"
        Me.LblRepType.Size = New System.Drawing.Size(89, 25)
        Me.LblRepType.TabIndex = 15
        Me.LblRepType.Text = "帳票タイプ"
        Me.LblRepType.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblRepFileName
        '
        Me.LblRepFileName.AutoSize = True
        Me.LblRepFileName.Font = New System.Drawing.Font("Yu Gothic UI", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblRepFileName.Location = New System.Drawing.Point(11, 142)
        Me.LblRepFileName.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LblRepFileName.Name = "LblRepFileName"
        Me.LblRepFileName.Size = New System.Drawing.Size(125, 25)
        Me.LblRepFileName.TabIndex = 15
        Me.LblRepFileName.Text = "帳票テンプレート"
        Me.LblRepFileName.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DataGridViewDB
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Yu Gothic UI", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewDB.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridViewDB.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewDB.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.CellName, Me.DBOutput})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Yu Gothic UI", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewDB.DefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridViewDB.Location = New System.Drawing.Point(26, 342)
        Me.DataGridViewDB.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.DataGridViewDB.Name = "DataGridViewDB"
        Me.DataGridViewDB.RowHeadersVisible = False
        Me.DataGridViewDB.RowHeadersWidth = 62
        Me.DataGridViewDB.RowTemplate.Height = 21
        Me.DataGridViewDB.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DataGridViewDB.Size = New System.Drawing.Size(456, 178)
        Me.DataGridViewDB.TabIndex = 14
        '
        'CellName
        '
        Me.CellName.HeaderText = "セル名称"
        Me.CellName.MinimumWidth = 8
        Me.CellName.Name = "CellName"
        Me.CellName.Width = 170
        '
        'DBOutput
        '
        Me.DBOutput.HeaderText = "出力項目"
        Me.DBOutput.Items.AddRange(New Object() {"取引日", "製品名", "数量", "単価", "金額", "取引先会社名", "取引先担当者名", "請求No", "請求日", "納品No", "納品日", "件名", "小計(税率0％)", "小計(税率8％)", "税額(税率8％)", "小計(税率10％)", "税額(税率10％)", "小計", "税額", "合計金額", "支払期限", "備考", "請求元会社名", "適格請求書発行事業者番号", "自社郵便番号", "自社住所", "自社電話番号", "自社FAX番号", "自社メールアドレス", "自社担当者"})
        Me.DBOutput.MinimumWidth = 8
        Me.DBOutput.Name = "DBOutput"
        Me.DBOutput.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DBOutput.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.DBOutput.Width = 150
        '
        'DataGridView
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Yu Gothic UI", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.CelName, Me.OutPut, Me.meisaiNum})
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Yu Gothic UI", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView.DefaultCellStyle = DataGridViewCellStyle4
        Me.DataGridView.Location = New System.Drawing.Point(26, 178)
        Me.DataGridView.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.DataGridView.Name = "DataGridView"
        Me.DataGridView.RowHeadersVisible = False
        Me.DataGridView.RowHeadersWidth = 62
        Me.DataGridView.RowTemplate.Height = 21
        Me.DataGridView.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DataGridView.Size = New System.Drawing.Size(934, 158)
        Me.DataGridView.TabIndex = 7
        '
        'CelName
        '
        Me.CelName.HeaderText = "セル名称"
        Me.CelName.MinimumWidth = 8
        Me.CelName.Name = "CelName"
        Me.CelName.Width = 170
        '
        'OutPut
        '
        Me.OutPut.HeaderText = "出力項目"
        Me.OutPut.MinimumWidth = 8
        Me.OutPut.Name = "OutPut"
        Me.OutPut.Width = 150
        '
        'meisaiNum
        '
        Me.meisaiNum.HeaderText = "明細数"
        Me.meisaiNum.MinimumWidth = 8
        Me.meisaiNum.Name = "meisaiNum"
        Me.meisaiNum.Width = 150
        '
        'RepCustomize
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(978, 584)
        Me.Controls.Add(Me.LblRepName)
        Me.Controls.Add(Me.LblRepFileName)
        Me.Controls.Add(Me.LblRepType)
        Me.Controls.Add(Me.LblRepNo)
        Me.Controls.Add(Me.DataGridViewDB)
        Me.Controls.Add(Me.SGuideStrip)
        Me.Controls.Add(Me.BtnClear)
        Me.Controls.Add(Me.CmbRepType)
        Me.Controls.Add(Me.CmbRepNo)
        Me.Controls.Add(Me.BtnBack)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.BtnUpdate)
        Me.Controls.Add(Me.DataGridView)
        Me.Controls.Add(Me.BtnGetCellName)
        Me.Controls.Add(Me.BtnRepFileName)
        Me.Controls.Add(Me.TxtRepFileName)
        Me.Controls.Add(Me.TxtRepName)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Name = "RepCustomize"
        Me.Text = "帳票カスタマイズ"
        Me.SGuideStrip.ResumeLayout(False)
        Me.SGuideStrip.PerformLayout()
        CType(Me.DataGridViewDB, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TxtRepName As TextBox
    Friend WithEvents TxtRepFileName As TextBox
    Friend WithEvents BtnRepFileName As Button
    Friend WithEvents BtnGetCellName As Button
    Friend WithEvents DataGridView As DataGridViewEx
    Friend WithEvents BtnUpdate As Button
    Friend WithEvents BtnCancel As Button
    Friend WithEvents BtnBack As Button
    Friend WithEvents CmbRepNo As ComboBox
    Friend WithEvents CmbRepType As ComboBox
    Friend WithEvents BtnClear As Button
    Friend WithEvents SGuideStrip As StatusStrip
    Friend WithEvents SGuideLabel As ToolStripStatusLabel
    Friend WithEvents DataGridViewDB As DataGridViewEx
    Friend WithEvents CelName As DataGridViewTextBoxColumn
    Friend WithEvents OutPut As DataGridViewTextBoxColumn
    Friend WithEvents meisaiNum As DataGridViewTextBoxColumn
    Friend WithEvents LblRepNo As Label
    Friend WithEvents LblRepName As Label
    Friend WithEvents LblRepType As Label
    Friend WithEvents LblRepFileName As Label
    Friend WithEvents CellName As DataGridViewTextBoxColumn
    Friend WithEvents DBOutput As DataGridViewComboBoxColumn
End Class
