<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LotMaster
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(LotMaster))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.CmbProdNo = New System.Windows.Forms.ComboBox()
        Me.TxtProdName = New System.Windows.Forms.TextBox()
        Me.TxtLotNo = New System.Windows.Forms.TextBox()
        Me.TxtPrice = New System.Windows.Forms.TextBox()
        Me.LstLotList = New System.Windows.Forms.ListView()
        Me.ProdNo = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.LotNo = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ProdName = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.UnitPrice = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.BtnClear = New System.Windows.Forms.Button()
        Me.BtnUpdate = New System.Windows.Forms.Button()
        Me.BtnDelete = New System.Windows.Forms.Button()
        Me.BtnBack = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.SGuideLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Yu Gothic UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(27, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(92, 24)
        Me.Label1.Text = "商品"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Yu Gothic UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(27, 65)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(92, 24)
        Me.Label2.Text = "製品名"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Yu Gothic UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(27, 107)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(92, 24)
        Me.Label3.Text = "LotNo."
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Yu Gothic UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.Location = New System.Drawing.Point(27, 149)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(92, 24)
        Me.Label5.Text = "単価"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CmbProdNo
        '
        Me.CmbProdNo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbProdNo.Font = New System.Drawing.Font("Yu Gothic UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CmbProdNo.Location = New System.Drawing.Point(127, 18)
        Me.CmbProdNo.Name = "CmbProdNo"
        Me.CmbProdNo.Size = New System.Drawing.Size(504, 34)
        Me.CmbProdNo.TabIndex = 0
        '
        'TxtProdName
        '
        Me.TxtProdName.Font = New System.Drawing.Font("Yu Gothic UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtProdName.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.TxtProdName.Location = New System.Drawing.Point(127, 60)
        Me.TxtProdName.MaxLength = 80
        Me.TxtProdName.Name = "TxtProdName"
        Me.TxtProdName.Size = New System.Drawing.Size(504, 34)
        Me.TxtProdName.TabIndex = 1
        '
        'TxtLotNo
        '
        Me.TxtLotNo.Font = New System.Drawing.Font("Yu Gothic UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtLotNo.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtLotNo.Location = New System.Drawing.Point(127, 102)
        Me.TxtLotNo.MaxLength = 20
        Me.TxtLotNo.Name = "TxtLotNo"
        Me.TxtLotNo.Size = New System.Drawing.Size(240, 34)
        Me.TxtLotNo.TabIndex = 2
        '
        'TxtPrice
        '
        Me.TxtPrice.Font = New System.Drawing.Font("Yu Gothic UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtPrice.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtPrice.Location = New System.Drawing.Point(127, 144)
        Me.TxtPrice.MaxLength = 9
        Me.TxtPrice.Name = "TxtPrice"
        Me.TxtPrice.Size = New System.Drawing.Size(132, 34)
        Me.TxtPrice.TabIndex = 3
        Me.TxtPrice.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LstLotList
        '
        Me.LstLotList.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ProdNo, Me.LotNo, Me.ProdName, Me.UnitPrice})
        Me.LstLotList.Font = New System.Drawing.Font("Yu Gothic UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LstLotList.FullRowSelect = True
        Me.LstLotList.GridLines = True
        Me.LstLotList.HideSelection = False
        Me.LstLotList.Location = New System.Drawing.Point(32, 220)
        Me.LstLotList.MultiSelect = False
        Me.LstLotList.Name = "LstLotList"
        Me.LstLotList.Size = New System.Drawing.Size(987, 328)
        Me.LstLotList.TabIndex = 7
        Me.LstLotList.UseCompatibleStateImageBehavior = False
        Me.LstLotList.View = System.Windows.Forms.View.Details
        '
        'ProdNo
        '
        Me.ProdNo.Text = "商品No."
        Me.ProdNo.Width = 70
        '
        'LotNo
        '
        Me.LotNo.Text = "LotNo."
        Me.LotNo.Width = 160
        '
        'ProdName
        '
        Me.ProdName.Text = "製品名"
        Me.ProdName.Width = 480
        '
        'UnitPrice
        '
        Me.UnitPrice.Text = "単価"
        Me.UnitPrice.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.UnitPrice.Width = 100
        '
        'BtnClear
        '
        Me.BtnClear.Font = New System.Drawing.Font("Yu Gothic UI", 13.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnClear.Location = New System.Drawing.Point(594, 142)
        Me.BtnClear.Name = "BtnClear"
        Me.BtnClear.Size = New System.Drawing.Size(140, 46)
        Me.BtnClear.TabIndex = 4
        Me.BtnClear.Text = "クリア (&C)"
        Me.BtnClear.UseVisualStyleBackColor = True
        '
        'BtnUpdate
        '
        Me.BtnUpdate.Enabled = False
        Me.BtnUpdate.Font = New System.Drawing.Font("Yu Gothic UI", 13.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnUpdate.Location = New System.Drawing.Point(741, 142)
        Me.BtnUpdate.Name = "BtnUpdate"
        Me.BtnUpdate.Size = New System.Drawing.Size(140, 46)
        Me.BtnUpdate.TabIndex = 5
        Me.BtnUpdate.Text = "更新 (&U)"
        Me.BtnUpdate.UseVisualStyleBackColor = True
        '
        'BtnDelete
        '
        Me.BtnDelete.Font = New System.Drawing.Font("Yu Gothic UI", 13.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnDelete.Location = New System.Drawing.Point(889, 142)
        Me.BtnDelete.Name = "BtnDelete"
        Me.BtnDelete.Size = New System.Drawing.Size(140, 46)
        Me.BtnDelete.TabIndex = 6
        Me.BtnDelete.Text = "削除 (&D)"
        Me.BtnDelete.UseVisualStyleBackColor = True
        '
        'BtnBack
        '
        Me.BtnBack.Font = New System.Drawing.Font("Yu Gothic UI", 13.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnBack.Location = New System.Drawing.Point(889, 13)
        Me.BtnBack.Name = "BtnBack"
        Me.BtnBack.Size = New System.Drawing.Size(140, 46)
        Me.BtnBack.TabIndex = 8
        Me.BtnBack.Text = "戻る (&B)"
        Me.BtnBack.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label4.Location = New System.Drawing.Point(32, 200)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(985, 1)
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SGuideLabel})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 582)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(1042, 31)
        '
        'SGuideLabel
        '
        Me.SGuideLabel.Font = New System.Drawing.Font("Yu Gothic UI", 11.0!)
        Me.SGuideLabel.Name = "SGuideLabel"
        Me.SGuideLabel.Text = "Guide"
        '
        'LotMaster
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1042, 613)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.BtnBack)
        Me.Controls.Add(Me.LstLotList)
        Me.Controls.Add(Me.BtnDelete)
        Me.Controls.Add(Me.BtnUpdate)
        Me.Controls.Add(Me.BtnClear)
        Me.Controls.Add(Me.TxtPrice)
        Me.Controls.Add(Me.TxtLotNo)
        Me.Controls.Add(Me.TxtProdName)
        Me.Controls.Add(Me.CmbProdNo)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "LotMaster"
        Me.Text = "製品マスタ管理"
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
    Friend WithEvents CmbProdNo As ComboBox
    Friend WithEvents TxtProdName As TextBox
    Friend WithEvents TxtLotNo As TextBox
    Friend WithEvents TxtPrice As TextBox
    Friend WithEvents LstLotList As ListView
    Friend WithEvents ProdNo As ColumnHeader
    Friend WithEvents LotNo As ColumnHeader
    Friend WithEvents ProdName As ColumnHeader
    Friend WithEvents UnitPrice As ColumnHeader
    Friend WithEvents BtnClear As Button
    Friend WithEvents BtnUpdate As Button
    Friend WithEvents BtnDelete As Button
    Friend WithEvents BtnBack As Button
    Friend WithEvents StatusStrip1 As StatusStrip
    Friend WithEvents SGuideLabel As ToolStripStatusLabel
End Class
