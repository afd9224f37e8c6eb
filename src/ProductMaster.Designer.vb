<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ProductMaster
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ProductMaster))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TxtProdNo = New System.Windows.Forms.TextBox()
        Me.TxtProdName = New System.Windows.Forms.TextBox()
        Me.TxtPrice = New System.Windows.Forms.TextBox()
        Me.LstProdList = New System.Windows.Forms.ListView()
        Me.ProdNo = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ProdName = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.UnitPrice = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.SalesTaxRateNo = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.BtnUpdate = New System.Windows.Forms.Button()
        Me.BtnDelete = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.BtnBack = New System.Windows.Forms.Button()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.SGuideLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.BtnClear = New System.Windows.Forms.Button()
        Me.CmbTaxRate = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Yu Gothic UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(27, 65)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(92, 24)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "商品No."
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Yu Gothic UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(39, 107)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 24)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "商品名"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Yu Gothic UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(59, 149)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(60, 24)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "単価"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TxtProdNo
        '
        Me.TxtProdNo.Enabled = False
        Me.TxtProdNo.Font = New System.Drawing.Font("Yu Gothic UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtProdNo.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtProdNo.Location = New System.Drawing.Point(127, 60)
        Me.TxtProdNo.Margin = New System.Windows.Forms.Padding(4)
        Me.TxtProdNo.Name = "TxtProdNo"
        Me.TxtProdNo.Size = New System.Drawing.Size(504, 34)
        Me.TxtProdNo.TabIndex = 0
        Me.TxtProdNo.Text = "(新規作成)"
        '
        'TxtProdName
        '
        Me.TxtProdName.Font = New System.Drawing.Font("Yu Gothic UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtProdName.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.TxtProdName.Location = New System.Drawing.Point(127, 102)
        Me.TxtProdName.Margin = New System.Windows.Forms.Padding(4)
        Me.TxtProdName.MaxLength = 80
        Me.TxtProdName.Name = "TxtProdName"
        Me.TxtProdName.Size = New System.Drawing.Size(504, 34)
        Me.TxtProdName.TabIndex = 1
        '
        'TxtPrice
        '
        Me.TxtPrice.Font = New System.Drawing.Font("Yu Gothic UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtPrice.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtPrice.Location = New System.Drawing.Point(127, 144)
        Me.TxtPrice.Margin = New System.Windows.Forms.Padding(4)
        Me.TxtPrice.MaxLength = 9
        Me.TxtPrice.Name = "TxtPrice"
        Me.TxtPrice.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtPrice.Size = New System.Drawing.Size(132, 34)
        Me.TxtPrice.TabIndex = 2
        Me.TxtPrice.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LstProdList
        '
        Me.LstProdList.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ProdNo, Me.ProdName, Me.UnitPrice, Me.SalesTaxRateNo})
        Me.LstProdList.Font = New System.Drawing.Font("Yu Gothic UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LstProdList.FullRowSelect = True
        Me.LstProdList.GridLines = True
        Me.LstProdList.HideSelection = False
        Me.LstProdList.Location = New System.Drawing.Point(32, 220)
        Me.LstProdList.Margin = New System.Windows.Forms.Padding(4)
        Me.LstProdList.MultiSelect = False
        Me.LstProdList.Name = "LstProdList"
        Me.LstProdList.Size = New System.Drawing.Size(987, 328)
        Me.LstProdList.TabIndex = 4
        Me.LstProdList.UseCompatibleStateImageBehavior = False
        Me.LstProdList.View = System.Windows.Forms.View.Details
        '
        'ProdNo
        '
        Me.ProdNo.Text = "商品No."
        Me.ProdNo.Width = 70
        '
        'ProdName
        '
        Me.ProdName.Text = "商品名"
        Me.ProdName.Width = 480
        '
        'UnitPrice
        '
        Me.UnitPrice.Text = "単価"
        Me.UnitPrice.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.UnitPrice.Width = 100
        '
        'SalesTaxRateNo
        '
        Me.SalesTaxRateNo.Text = "税率"
        '
        'BtnUpdate
        '
        Me.BtnUpdate.Enabled = False
        Me.BtnUpdate.Font = New System.Drawing.Font("Yu Gothic UI", 13.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnUpdate.Location = New System.Drawing.Point(741, 142)
        Me.BtnUpdate.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnUpdate.Name = "BtnUpdate"
        Me.BtnUpdate.Size = New System.Drawing.Size(140, 46)
        Me.BtnUpdate.TabIndex = 6
        Me.BtnUpdate.Text = "更新 (&U)"
        Me.BtnUpdate.UseVisualStyleBackColor = True
        '
        'BtnDelete
        '
        Me.BtnDelete.Font = New System.Drawing.Font("Yu Gothic UI", 13.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnDelete.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.BtnDelete.Location = New System.Drawing.Point(889, 142)
        Me.BtnDelete.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnDelete.Name = "BtnDelete"
        Me.BtnDelete.Size = New System.Drawing.Size(140, 46)
        Me.BtnDelete.TabIndex = 7
        Me.BtnDelete.Text = "削除 (&D)"
        Me.BtnDelete.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label4.Location = New System.Drawing.Point(32, 200)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(985, 1)
        Me.Label4.TabIndex = 9
        '
        'BtnBack
        '
        Me.BtnBack.Font = New System.Drawing.Font("Yu Gothic UI", 13.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnBack.Location = New System.Drawing.Point(889, 13)
        Me.BtnBack.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnBack.Name = "BtnBack"
        Me.BtnBack.Size = New System.Drawing.Size(140, 46)
        Me.BtnBack.TabIndex = 8
        Me.BtnBack.Text = "戻る (&B)"
        Me.BtnBack.UseVisualStyleBackColor = True
        '
        'StatusStrip1
        '
        Me.StatusStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SGuideLabel})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 582)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Padding = New System.Windows.Forms.Padding(1, 0, 13, 0)
        Me.StatusStrip1.Size = New System.Drawing.Size(1042, 31)
        Me.StatusStrip1.TabIndex = 10
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'SGuideLabel
        '
        Me.SGuideLabel.Font = New System.Drawing.Font("Yu Gothic UI", 11.0!)
        Me.SGuideLabel.Name = "SGuideLabel"
        Me.SGuideLabel.Size = New System.Drawing.Size(62, 25)
        Me.SGuideLabel.Text = "Guide"
        '
        'BtnClear
        '
        Me.BtnClear.Font = New System.Drawing.Font("Yu Gothic UI", 13.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnClear.Location = New System.Drawing.Point(594, 142)
        Me.BtnClear.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.BtnClear.Name = "BtnClear"
        Me.BtnClear.Size = New System.Drawing.Size(140, 46)
        Me.BtnClear.TabIndex = 5
        Me.BtnClear.Text = "クリア (&C)"
        Me.BtnClear.UseVisualStyleBackColor = True
        '
        'CmbTaxRate
        '
        Me.CmbTaxRate.DropDownWidth = 80
        Me.CmbTaxRate.Font = New System.Drawing.Font("Yu Gothic UI", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CmbTaxRate.FormattingEnabled = True
        Me.CmbTaxRate.Location = New System.Drawing.Point(414, 147)
        Me.CmbTaxRate.Margin = New System.Windows.Forms.Padding(4)
        Me.CmbTaxRate.Name = "CmbTaxRate"
        Me.CmbTaxRate.Size = New System.Drawing.Size(79, 33)
        Me.CmbTaxRate.TabIndex = 3
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Yu Gothic UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.Location = New System.Drawing.Point(314, 149)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(92, 24)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "税率(%)"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ProductMaster
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1042, 613)
        Me.Controls.Add(Me.CmbTaxRate)
        Me.Controls.Add(Me.BtnClear)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.BtnBack)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.BtnDelete)
        Me.Controls.Add(Me.BtnUpdate)
        Me.Controls.Add(Me.LstProdList)
        Me.Controls.Add(Me.TxtPrice)
        Me.Controls.Add(Me.TxtProdName)
        Me.Controls.Add(Me.TxtProdNo)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "ProductMaster"
        Me.Text = "商品マスタ管理"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents TxtProdNo As TextBox
    Friend WithEvents TxtProdName As TextBox
    Friend WithEvents TxtPrice As TextBox
    Friend WithEvents LstProdList As ListView
    Friend WithEvents ProdNo As ColumnHeader
    Friend WithEvents ProdName As ColumnHeader
    Friend WithEvents UnitPrice As ColumnHeader
    Friend WithEvents BtnUpdate As Button
    Friend WithEvents BtnDelete As Button
    Friend WithEvents Label4 As Label
    Friend WithEvents BtnBack As Button
    Friend WithEvents StatusStrip1 As StatusStrip
    Friend WithEvents SGuideLabel As ToolStripStatusLabel
    Friend WithEvents BtnClear As Button
    Friend WithEvents CmbTaxRate As ComboBox
    Friend WithEvents Label5 As Label
    Friend WithEvents SalesTaxRateNo As ColumnHeader
End Class
