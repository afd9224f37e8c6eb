<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DataDetail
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DataDetail))
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtDocNo = New System.Windows.Forms.TextBox()
        Me.CmbCustomerName = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TxtTitle = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TxtSubTotal = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TxtTaxTotal = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TxtTotal = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.TxtSeikyuNo = New System.Windows.Forms.TextBox()
        Me.TxtSeikyuNote = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.TxtNouhinNo = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.BtnUpd = New System.Windows.Forms.Button()
        Me.BtnBack = New System.Windows.Forms.Button()
        Me.SGuide = New System.Windows.Forms.StatusStrip()
        Me.SGuideLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.CheckFixed = New System.Windows.Forms.CheckBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.TxtSub0 = New System.Windows.Forms.TextBox()
        Me.TxtSub8 = New System.Windows.Forms.TextBox()
        Me.TxtSub10 = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.TxtTax8 = New System.Windows.Forms.TextBox()
        Me.TxtTax10 = New System.Windows.Forms.TextBox()
        Me.GrdDetail = New Invoicing.DataGridViewEx()
        Me.DtNouhinDate = New Invoicing.NullableDateTimePicker()
        Me.DtPayLimit = New Invoicing.NullableDateTimePicker()
        Me.DtSeikyuDate = New Invoicing.NullableDateTimePicker()
        Me.SGuide.SuspendLayout()
        CType(Me.GrdDetail, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Yu Gothic UI", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(24, 62)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(88, 24)
        Me.Label2.TabIndex = 17
        Me.Label2.Text = "伝票No."
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtDocNo
        '
        Me.TxtDocNo.Font = New System.Drawing.Font("Yu Gothic UI", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtDocNo.Location = New System.Drawing.Point(120, 59)
        Me.TxtDocNo.Margin = New System.Windows.Forms.Padding(4)
        Me.TxtDocNo.MaxLength = 5
        Me.TxtDocNo.Name = "TxtDocNo"
        Me.TxtDocNo.Size = New System.Drawing.Size(83, 31)
        Me.TxtDocNo.TabIndex = 0
        '
        'CmbCustomerName
        '
        Me.CmbCustomerName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbCustomerName.Font = New System.Drawing.Font("Yu Gothic UI", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CmbCustomerName.FormattingEnabled = True
        Me.CmbCustomerName.Location = New System.Drawing.Point(120, 98)
        Me.CmbCustomerName.Margin = New System.Windows.Forms.Padding(4)
        Me.CmbCustomerName.Name = "CmbCustomerName"
        Me.CmbCustomerName.Size = New System.Drawing.Size(563, 33)
        Me.CmbCustomerName.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Yu Gothic UI", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(32, 101)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 24)
        Me.Label1.TabIndex = 19
        Me.Label1.Text = "取引先"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Yu Gothic UI", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(52, 143)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(60, 24)
        Me.Label3.TabIndex = 21
        Me.Label3.Text = "件名"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtTitle
        '
        Me.TxtTitle.Font = New System.Drawing.Font("Yu Gothic UI", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtTitle.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.TxtTitle.Location = New System.Drawing.Point(120, 140)
        Me.TxtTitle.Margin = New System.Windows.Forms.Padding(4)
        Me.TxtTitle.MaxLength = 50
        Me.TxtTitle.Name = "TxtTitle"
        Me.TxtTitle.Size = New System.Drawing.Size(563, 31)
        Me.TxtTitle.TabIndex = 2
        Me.TxtTitle.Text = "○○○○○○○○○"
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Yu Gothic UI", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.Location = New System.Drawing.Point(261, 586)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(60, 24)
        Me.Label4.TabIndex = 29
        Me.Label4.Text = "小計"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TxtSubTotal
        '
        Me.TxtSubTotal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtSubTotal.Font = New System.Drawing.Font("Yu Gothic UI", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtSubTotal.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtSubTotal.Location = New System.Drawing.Point(327, 584)
        Me.TxtSubTotal.Margin = New System.Windows.Forms.Padding(4)
        Me.TxtSubTotal.MaxLength = 9
        Me.TxtSubTotal.Name = "TxtSubTotal"
        Me.TxtSubTotal.Size = New System.Drawing.Size(166, 31)
        Me.TxtSubTotal.TabIndex = 7
        Me.TxtSubTotal.Text = "123,000"
        Me.TxtSubTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Yu Gothic UI", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.Location = New System.Drawing.Point(613, 586)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(60, 24)
        Me.Label5.TabIndex = 32
        Me.Label5.Text = "税額"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TxtTaxTotal
        '
        Me.TxtTaxTotal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtTaxTotal.Font = New System.Drawing.Font("Yu Gothic UI", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtTaxTotal.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtTaxTotal.Location = New System.Drawing.Point(681, 584)
        Me.TxtTaxTotal.Margin = New System.Windows.Forms.Padding(4)
        Me.TxtTaxTotal.MaxLength = 9
        Me.TxtTaxTotal.Name = "TxtTaxTotal"
        Me.TxtTaxTotal.Size = New System.Drawing.Size(166, 31)
        Me.TxtTaxTotal.TabIndex = 10
        Me.TxtTaxTotal.Text = "9,840"
        Me.TxtTaxTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Yu Gothic UI", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.Location = New System.Drawing.Point(859, 586)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(100, 24)
        Me.Label6.TabIndex = 34
        Me.Label6.Text = "合計金額"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtTotal
        '
        Me.TxtTotal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtTotal.Font = New System.Drawing.Font("Yu Gothic UI", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtTotal.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtTotal.Location = New System.Drawing.Point(967, 584)
        Me.TxtTotal.Margin = New System.Windows.Forms.Padding(4)
        Me.TxtTotal.MaxLength = 9
        Me.TxtTotal.Name = "TxtTotal"
        Me.TxtTotal.Size = New System.Drawing.Size(166, 31)
        Me.TxtTotal.TabIndex = 11
        Me.TxtTotal.Text = "9,840"
        Me.TxtTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label7
        '
        Me.Label7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label7.Location = New System.Drawing.Point(16, 634)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(1131, 1)
        Me.Label7.TabIndex = 36
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Yu Gothic UI", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label8.Location = New System.Drawing.Point(24, 654)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(179, 29)
        Me.Label8.TabIndex = 37
        Me.Label8.Text = "請求書出力項目"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Yu Gothic UI", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label9.Location = New System.Drawing.Point(211, 656)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(108, 24)
        Me.Label9.TabIndex = 38
        Me.Label9.Text = "請求書No."
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Yu Gothic UI", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label10.Location = New System.Drawing.Point(239, 697)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(80, 24)
        Me.Label10.TabIndex = 39
        Me.Label10.Text = "請求日"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Yu Gothic UI", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label11.Location = New System.Drawing.Point(259, 734)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(60, 24)
        Me.Label11.TabIndex = 40
        Me.Label11.Text = "備考"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Yu Gothic UI", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label12.Location = New System.Drawing.Point(573, 657)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(100, 24)
        Me.Label12.TabIndex = 41
        Me.Label12.Text = "支払期限"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtSeikyuNo
        '
        Me.TxtSeikyuNo.Font = New System.Drawing.Font("Yu Gothic UI", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtSeikyuNo.Location = New System.Drawing.Point(327, 653)
        Me.TxtSeikyuNo.Margin = New System.Windows.Forms.Padding(4)
        Me.TxtSeikyuNo.MaxLength = 15
        Me.TxtSeikyuNo.Name = "TxtSeikyuNo"
        Me.TxtSeikyuNo.Size = New System.Drawing.Size(166, 31)
        Me.TxtSeikyuNo.TabIndex = 12
        Me.TxtSeikyuNo.Text = "0001"
        '
        'TxtSeikyuNote
        '
        Me.TxtSeikyuNote.Font = New System.Drawing.Font("Yu Gothic UI", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtSeikyuNote.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.TxtSeikyuNote.Location = New System.Drawing.Point(327, 731)
        Me.TxtSeikyuNote.Margin = New System.Windows.Forms.Padding(4)
        Me.TxtSeikyuNote.MaxLength = 80
        Me.TxtSeikyuNote.Name = "TxtSeikyuNote"
        Me.TxtSeikyuNote.Size = New System.Drawing.Size(751, 31)
        Me.TxtSeikyuNote.TabIndex = 15
        Me.TxtSeikyuNote.Text = "○○○○　○○○○○○○○"
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Yu Gothic UI", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label13.Location = New System.Drawing.Point(24, 729)
        Me.Label13.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(179, 29)
        Me.Label13.TabIndex = 46
        Me.Label13.Text = "納品書出力項目"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TxtNouhinNo
        '
        Me.TxtNouhinNo.Font = New System.Drawing.Font("Yu Gothic UI", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtNouhinNo.Location = New System.Drawing.Point(327, 770)
        Me.TxtNouhinNo.Margin = New System.Windows.Forms.Padding(4)
        Me.TxtNouhinNo.MaxLength = 15
        Me.TxtNouhinNo.Name = "TxtNouhinNo"
        Me.TxtNouhinNo.Size = New System.Drawing.Size(166, 31)
        Me.TxtNouhinNo.TabIndex = 16
        Me.TxtNouhinNo.Text = "0001"
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("Yu Gothic UI", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label14.Location = New System.Drawing.Point(239, 814)
        Me.Label14.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(80, 24)
        Me.Label14.TabIndex = 48
        Me.Label14.Text = "納品日"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label15
        '
        Me.Label15.Font = New System.Drawing.Font("Yu Gothic UI", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label15.Location = New System.Drawing.Point(211, 773)
        Me.Label15.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(108, 24)
        Me.Label15.TabIndex = 47
        Me.Label15.Text = "納品書No."
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BtnUpd
        '
        Me.BtnUpd.Font = New System.Drawing.Font("Yu Gothic UI", 13.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnUpd.Location = New System.Drawing.Point(993, 792)
        Me.BtnUpd.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnUpd.Name = "BtnUpd"
        Me.BtnUpd.Size = New System.Drawing.Size(140, 46)
        Me.BtnUpd.TabIndex = 19
        Me.BtnUpd.Text = "更新 (&U)"
        Me.BtnUpd.UseVisualStyleBackColor = True
        '
        'BtnBack
        '
        Me.BtnBack.Font = New System.Drawing.Font("Yu Gothic UI", 13.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnBack.Location = New System.Drawing.Point(1114, 13)
        Me.BtnBack.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnBack.Name = "BtnBack"
        Me.BtnBack.Size = New System.Drawing.Size(140, 46)
        Me.BtnBack.TabIndex = 20
        Me.BtnBack.Text = "戻る (&B)"
        Me.BtnBack.UseVisualStyleBackColor = True
        '
        'SGuide
        '
        Me.SGuide.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.SGuide.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SGuideLabel})
        Me.SGuide.Location = New System.Drawing.Point(0, 852)
        Me.SGuide.Name = "SGuide"
        Me.SGuide.Padding = New System.Windows.Forms.Padding(1, 0, 19, 0)
        Me.SGuide.Size = New System.Drawing.Size(1282, 31)
        Me.SGuide.TabIndex = 49
        Me.SGuide.Text = "StatusStrip1"
        '
        'SGuideLabel
        '
        Me.SGuideLabel.Font = New System.Drawing.Font("Yu Gothic UI", 11.0!)
        Me.SGuideLabel.Name = "SGuideLabel"
        Me.SGuideLabel.Size = New System.Drawing.Size(62, 25)
        Me.SGuideLabel.Text = "Guide"
        '
        'CheckFixed
        '
        Me.CheckFixed.AutoSize = True
        Me.CheckFixed.Font = New System.Drawing.Font("Yu Gothic UI", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CheckFixed.Location = New System.Drawing.Point(967, 652)
        Me.CheckFixed.Margin = New System.Windows.Forms.Padding(4)
        Me.CheckFixed.Name = "CheckFixed"
        Me.CheckFixed.Size = New System.Drawing.Size(104, 29)
        Me.CheckFixed.TabIndex = 18
        Me.CheckFixed.Text = "修正済み"
        Me.CheckFixed.UseVisualStyleBackColor = True
        '
        'Label16
        '
        Me.Label16.Font = New System.Drawing.Font("Yu Gothic UI", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label16.Location = New System.Drawing.Point(153, 469)
        Me.Label16.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(168, 24)
        Me.Label16.TabIndex = 51
        Me.Label16.Text = "小計（税率 0％）"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label17
        '
        Me.Label17.Font = New System.Drawing.Font("Yu Gothic UI", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label17.Location = New System.Drawing.Point(153, 508)
        Me.Label17.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(168, 24)
        Me.Label17.TabIndex = 52
        Me.Label17.Text = "小計（税率 8％）"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label18
        '
        Me.Label18.Font = New System.Drawing.Font("Yu Gothic UI", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label18.Location = New System.Drawing.Point(153, 547)
        Me.Label18.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(174, 24)
        Me.Label18.TabIndex = 53
        Me.Label18.Text = "小計（税率10％）"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TxtSub0
        '
        Me.TxtSub0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtSub0.Font = New System.Drawing.Font("Yu Gothic UI", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtSub0.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtSub0.Location = New System.Drawing.Point(327, 467)
        Me.TxtSub0.Margin = New System.Windows.Forms.Padding(4)
        Me.TxtSub0.MaxLength = 9
        Me.TxtSub0.Name = "TxtSub0"
        Me.TxtSub0.Size = New System.Drawing.Size(166, 31)
        Me.TxtSub0.TabIndex = 4
        Me.TxtSub0.Text = "123,000"
        Me.TxtSub0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtSub8
        '
        Me.TxtSub8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtSub8.Font = New System.Drawing.Font("Yu Gothic UI", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtSub8.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtSub8.Location = New System.Drawing.Point(327, 506)
        Me.TxtSub8.Margin = New System.Windows.Forms.Padding(4)
        Me.TxtSub8.MaxLength = 9
        Me.TxtSub8.Name = "TxtSub8"
        Me.TxtSub8.Size = New System.Drawing.Size(166, 31)
        Me.TxtSub8.TabIndex = 5
        Me.TxtSub8.Text = "123,000"
        Me.TxtSub8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtSub10
        '
        Me.TxtSub10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtSub10.Font = New System.Drawing.Font("Yu Gothic UI", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtSub10.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtSub10.Location = New System.Drawing.Point(327, 545)
        Me.TxtSub10.Margin = New System.Windows.Forms.Padding(4)
        Me.TxtSub10.MaxLength = 9
        Me.TxtSub10.Name = "TxtSub10"
        Me.TxtSub10.Size = New System.Drawing.Size(166, 31)
        Me.TxtSub10.TabIndex = 6
        Me.TxtSub10.Text = "123,000"
        Me.TxtSub10.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label19
        '
        Me.Label19.Font = New System.Drawing.Font("Yu Gothic UI", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label19.Location = New System.Drawing.Point(507, 508)
        Me.Label19.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(168, 24)
        Me.Label19.TabIndex = 57
        Me.Label19.Text = "税額（税率 8％）"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label20
        '
        Me.Label20.Font = New System.Drawing.Font("Yu Gothic UI", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label20.Location = New System.Drawing.Point(507, 547)
        Me.Label20.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(174, 24)
        Me.Label20.TabIndex = 58
        Me.Label20.Text = "税額（税率10％）"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TxtTax8
        '
        Me.TxtTax8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtTax8.Font = New System.Drawing.Font("Yu Gothic UI", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtTax8.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtTax8.Location = New System.Drawing.Point(681, 506)
        Me.TxtTax8.Margin = New System.Windows.Forms.Padding(4)
        Me.TxtTax8.MaxLength = 9
        Me.TxtTax8.Name = "TxtTax8"
        Me.TxtTax8.Size = New System.Drawing.Size(166, 31)
        Me.TxtTax8.TabIndex = 8
        Me.TxtTax8.Text = "9,840"
        Me.TxtTax8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtTax10
        '
        Me.TxtTax10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtTax10.Font = New System.Drawing.Font("Yu Gothic UI", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TxtTax10.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtTax10.Location = New System.Drawing.Point(681, 545)
        Me.TxtTax10.Margin = New System.Windows.Forms.Padding(4)
        Me.TxtTax10.MaxLength = 9
        Me.TxtTax10.Name = "TxtTax10"
        Me.TxtTax10.Size = New System.Drawing.Size(166, 31)
        Me.TxtTax10.TabIndex = 9
        Me.TxtTax10.Text = "9,840"
        Me.TxtTax10.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'GrdDetail
        '
        Me.GrdDetail.AllowUserToResizeColumns = False
        Me.GrdDetail.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GrdDetail.Location = New System.Drawing.Point(29, 179)
        Me.GrdDetail.Margin = New System.Windows.Forms.Padding(4)
        Me.GrdDetail.MultiSelect = False
        Me.GrdDetail.Name = "GrdDetail"
        Me.GrdDetail.RowHeadersWidth = 62
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Yu Gothic UI", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GrdDetail.RowsDefaultCellStyle = DataGridViewCellStyle1
        Me.GrdDetail.RowTemplate.Height = 21
        Me.GrdDetail.Size = New System.Drawing.Size(1225, 279)
        Me.GrdDetail.TabIndex = 3
        '
        'DtNouhinDate
        '
        Me.DtNouhinDate.CalendarFont = New System.Drawing.Font("Yu Gothic UI", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.DtNouhinDate.CustomFormat = "yyyy/MM/dd"
        Me.DtNouhinDate.Font = New System.Drawing.Font("Yu Gothic UI", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.DtNouhinDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtNouhinDate.Location = New System.Drawing.Point(327, 809)
        Me.DtNouhinDate.Margin = New System.Windows.Forms.Padding(4)
        Me.DtNouhinDate.Name = "DtNouhinDate"
        Me.DtNouhinDate.Size = New System.Drawing.Size(166, 31)
        Me.DtNouhinDate.TabIndex = 17
        Me.DtNouhinDate.Value = Nothing
        '
        'DtPayLimit
        '
        Me.DtPayLimit.CalendarFont = New System.Drawing.Font("Yu Gothic UI", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.DtPayLimit.CustomFormat = "yyyy/MM/dd"
        Me.DtPayLimit.Font = New System.Drawing.Font("Yu Gothic UI", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.DtPayLimit.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtPayLimit.Location = New System.Drawing.Point(681, 653)
        Me.DtPayLimit.Margin = New System.Windows.Forms.Padding(4)
        Me.DtPayLimit.Name = "DtPayLimit"
        Me.DtPayLimit.Size = New System.Drawing.Size(166, 31)
        Me.DtPayLimit.TabIndex = 13
        Me.DtPayLimit.Value = Nothing
        '
        'DtSeikyuDate
        '
        Me.DtSeikyuDate.CalendarFont = New System.Drawing.Font("Yu Gothic UI", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.DtSeikyuDate.CustomFormat = "yyyy/MM/dd"
        Me.DtSeikyuDate.Font = New System.Drawing.Font("Yu Gothic UI", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.DtSeikyuDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtSeikyuDate.Location = New System.Drawing.Point(327, 692)
        Me.DtSeikyuDate.Margin = New System.Windows.Forms.Padding(4)
        Me.DtSeikyuDate.Name = "DtSeikyuDate"
        Me.DtSeikyuDate.Size = New System.Drawing.Size(166, 31)
        Me.DtSeikyuDate.TabIndex = 14
        Me.DtSeikyuDate.Value = Nothing
        '
        'DataDetail
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(1282, 883)
        Me.Controls.Add(Me.TxtTax10)
        Me.Controls.Add(Me.TxtTax8)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.TxtSub10)
        Me.Controls.Add(Me.TxtSub8)
        Me.Controls.Add(Me.TxtSub0)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.CheckFixed)
        Me.Controls.Add(Me.SGuide)
        Me.Controls.Add(Me.GrdDetail)
        Me.Controls.Add(Me.DtNouhinDate)
        Me.Controls.Add(Me.DtPayLimit)
        Me.Controls.Add(Me.DtSeikyuDate)
        Me.Controls.Add(Me.BtnBack)
        Me.Controls.Add(Me.BtnUpd)
        Me.Controls.Add(Me.TxtNouhinNo)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.TxtSeikyuNote)
        Me.Controls.Add(Me.TxtSeikyuNo)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.TxtTotal)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.TxtTaxTotal)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.TxtSubTotal)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TxtTitle)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.CmbCustomerName)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TxtDocNo)
        Me.Controls.Add(Me.Label2)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "DataDetail"
        Me.Text = "伝票データ詳細"
        Me.SGuide.ResumeLayout(False)
        Me.SGuide.PerformLayout()
        CType(Me.GrdDetail, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label2 As Label
    Friend WithEvents TxtDocNo As TextBox
    Friend WithEvents CmbCustomerName As ComboBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents TxtTitle As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents TxtSubTotal As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents TxtTaxTotal As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents TxtTotal As TextBox
    Friend WithEvents Label7 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents TxtSeikyuNo As TextBox
    Friend WithEvents TxtSeikyuNote As TextBox
    Friend WithEvents Label13 As Label
    Friend WithEvents TxtNouhinNo As TextBox
    Friend WithEvents Label14 As Label
    Friend WithEvents Label15 As Label
    Friend WithEvents BtnUpd As Button
    Friend WithEvents BtnBack As Button
    Friend WithEvents DtPayLimit As NullableDateTimePicker
    Friend WithEvents DtSeikyuDate As NullableDateTimePicker
    Friend WithEvents DtNouhinDate As NullableDateTimePicker
    Private WithEvents GrdDetail As DataGridViewEx
    Friend WithEvents SGuide As StatusStrip
    Friend WithEvents SGuideLabel As ToolStripStatusLabel
    Friend WithEvents CheckFixed As CheckBox
    Friend WithEvents Label16 As Label
    Friend WithEvents Label17 As Label
    Friend WithEvents Label18 As Label
    Friend WithEvents TxtSub0 As TextBox
    Friend WithEvents TxtSub8 As TextBox
    Friend WithEvents TxtSub10 As TextBox
    Friend WithEvents Label19 As Label
    Friend WithEvents Label20 As Label
    Friend WithEvents TxtTax8 As TextBox
    Friend WithEvents TxtTax10 As TextBox
End Class
