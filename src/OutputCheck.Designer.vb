<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class OutputCheck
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(OutputCheck))
        Me.ChkSeiOutput = New System.Windows.Forms.CheckBox()
        Me.ChkNouOutput = New System.Windows.Forms.CheckBox()
        Me.BtnOutput = New System.Windows.Forms.Button()
        Me.BtnBack = New System.Windows.Forms.Button()
        Me.CmbSeiRepNo = New System.Windows.Forms.ComboBox()
        Me.CmbNouRepNo = New System.Windows.Forms.ComboBox()
        Me.LblSeiRepNo = New System.Windows.Forms.Label()
        Me.LblNouRepNo = New System.Windows.Forms.Label()
        Me.PnlNouhinNo = New System.Windows.Forms.Panel()
        Me.PnlSeikyuNo = New System.Windows.Forms.Panel()
        Me.PnlNouhinNo.SuspendLayout()
        Me.PnlSeikyuNo.SuspendLayout()
        Me.SuspendLayout()
        '
        'ChkSeiOutput
        '
        Me.ChkSeiOutput.AutoSize = True
        Me.ChkSeiOutput.Font = New System.Drawing.Font("Yu Gothic UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ChkSeiOutput.Location = New System.Drawing.Point(13, 58)
        Me.ChkSeiOutput.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.ChkSeiOutput.Name = "ChkSeiOutput"
        Me.ChkSeiOutput.Size = New System.Drawing.Size(180, 32)
        Me.ChkSeiOutput.TabIndex = 0
        Me.ChkSeiOutput.Text = "請求書を出力する"
        Me.ChkSeiOutput.UseVisualStyleBackColor = True
        '
        'ChkNouOutput
        '
        Me.ChkNouOutput.AutoSize = True
        Me.ChkNouOutput.Font = New System.Drawing.Font("Yu Gothic UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ChkNouOutput.Location = New System.Drawing.Point(13, 146)
        Me.ChkNouOutput.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.ChkNouOutput.Name = "ChkNouOutput"
        Me.ChkNouOutput.Size = New System.Drawing.Size(180, 32)
        Me.ChkNouOutput.TabIndex = 1
        Me.ChkNouOutput.Text = "納品書を出力する"
        Me.ChkNouOutput.UseVisualStyleBackColor = True
        '
        'BtnOutput
        '
        Me.BtnOutput.Font = New System.Drawing.Font("Yu Gothic UI", 13.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnOutput.Location = New System.Drawing.Point(269, 235)
        Me.BtnOutput.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.BtnOutput.Name = "BtnOutput"
        Me.BtnOutput.Size = New System.Drawing.Size(140, 46)
        Me.BtnOutput.TabIndex = 14
        Me.BtnOutput.Text = "出力 (&O)"
        Me.BtnOutput.UseVisualStyleBackColor = True
        '
        'BtnBack
        '
        Me.BtnBack.Font = New System.Drawing.Font("Yu Gothic UI", 13.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnBack.Location = New System.Drawing.Point(269, 12)
        Me.BtnBack.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.BtnBack.Name = "BtnBack"
        Me.BtnBack.Size = New System.Drawing.Size(140, 46)
        Me.BtnBack.TabIndex = 15
        Me.BtnBack.Text = "戻る (&B)"
        Me.BtnBack.UseVisualStyleBackColor = True
        '
        'CmbSeiRepNo
        '
        Me.CmbSeiRepNo.Font = New System.Drawing.Font("Yu Gothic UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CmbSeiRepNo.FormattingEnabled = True
        Me.CmbSeiRepNo.Location = New System.Drawing.Point(95, 6)
        Me.CmbSeiRepNo.Margin = New System.Windows.Forms.Padding(2)
        Me.CmbSeiRepNo.Name = "CmbSeiRepNo"
        Me.CmbSeiRepNo.Size = New System.Drawing.Size(288, 28)
        Me.CmbSeiRepNo.TabIndex = 16
        '
        'CmbNouRepNo
        '
        Me.CmbNouRepNo.Font = New System.Drawing.Font("Yu Gothic UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CmbNouRepNo.FormattingEnabled = True
        Me.CmbNouRepNo.Location = New System.Drawing.Point(95, 7)
        Me.CmbNouRepNo.Margin = New System.Windows.Forms.Padding(2)
        Me.CmbNouRepNo.Name = "CmbNouRepNo"
        Me.CmbNouRepNo.Size = New System.Drawing.Size(288, 28)
        Me.CmbNouRepNo.TabIndex = 17
        '
        'LblSeiRepNo
        '
        Me.LblSeiRepNo.AutoSize = True
        Me.LblSeiRepNo.Font = New System.Drawing.Font("Yu Gothic UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblSeiRepNo.Location = New System.Drawing.Point(17, 11)
        Me.LblSeiRepNo.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LblSeiRepNo.Name = "LblSeiRepNo"
        Me.LblSeiRepNo.Size = New System.Drawing.Size(74, 20)
        Me.LblSeiRepNo.TabIndex = 18
        Me.LblSeiRepNo.Text = "請求書No"
        Me.LblSeiRepNo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblNouRepNo
        '
        Me.LblNouRepNo.AutoSize = True
        Me.LblNouRepNo.Font = New System.Drawing.Font("Yu Gothic UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblNouRepNo.Location = New System.Drawing.Point(17, 10)
        Me.LblNouRepNo.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LblNouRepNo.Name = "LblNouRepNo"
        Me.LblNouRepNo.Size = New System.Drawing.Size(74, 20)
        Me.LblNouRepNo.TabIndex = 19
        Me.LblNouRepNo.Text = "納品書No"
        Me.LblNouRepNo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PnlNouhinNo
        '
        Me.PnlNouhinNo.Controls.Add(Me.CmbNouRepNo)
        Me.PnlNouhinNo.Controls.Add(Me.LblNouRepNo)
        Me.PnlNouhinNo.Location = New System.Drawing.Point(13, 183)
        Me.PnlNouhinNo.Margin = New System.Windows.Forms.Padding(2)
        Me.PnlNouhinNo.Name = "PnlNouhinNo"
        Me.PnlNouhinNo.Size = New System.Drawing.Size(396, 36)
        Me.PnlNouhinNo.TabIndex = 20
        Me.PnlNouhinNo.Visible = False
        '
        'PnlSeikyuNo
        '
        Me.PnlSeikyuNo.Controls.Add(Me.LblSeiRepNo)
        Me.PnlSeikyuNo.Controls.Add(Me.CmbSeiRepNo)
        Me.PnlSeikyuNo.Location = New System.Drawing.Point(13, 95)
        Me.PnlSeikyuNo.Margin = New System.Windows.Forms.Padding(2)
        Me.PnlSeikyuNo.Name = "PnlSeikyuNo"
        Me.PnlSeikyuNo.Size = New System.Drawing.Size(396, 36)
        Me.PnlSeikyuNo.TabIndex = 0
        Me.PnlSeikyuNo.Visible = False
        '
        'OutputCheck
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(422, 293)
        Me.Controls.Add(Me.PnlSeikyuNo)
        Me.Controls.Add(Me.BtnBack)
        Me.Controls.Add(Me.BtnOutput)
        Me.Controls.Add(Me.ChkNouOutput)
        Me.Controls.Add(Me.ChkSeiOutput)
        Me.Controls.Add(Me.PnlNouhinNo)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Name = "OutputCheck"
        Me.Text = "出力確認"
        Me.PnlNouhinNo.ResumeLayout(False)
        Me.PnlNouhinNo.PerformLayout()
        Me.PnlSeikyuNo.ResumeLayout(False)
        Me.PnlSeikyuNo.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ChkSeiOutput As CheckBox
    Friend WithEvents ChkNouOutput As CheckBox
    Friend WithEvents BtnOutput As Button
    Friend WithEvents BtnBack As Button
    Friend WithEvents CmbSeiRepNo As ComboBox
    Friend WithEvents CmbNouRepNo As ComboBox
    Friend WithEvents LblSeiRepNo As Label
    Friend WithEvents LblNouRepNo As Label
    Friend WithEvents PnlNouhinNo As Panel
    Friend WithEvents PnlSeikyuNo As Panel
End Class
