<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class グラフ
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(グラフ))
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.ComboはかりNo = New System.Windows.Forms.ComboBox
        Me.Comboはかり名 = New System.Windows.Forms.ComboBox
        Me.Label日付 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label最大値 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label最小値 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label合計値 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label平均値 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label標準偏差 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label合計個数 = New System.Windows.Forms.Label
        Me.Chart = New C1.Win.C1Chart.C1Chart
        Me.Button1 = New System.Windows.Forms.Button
        Me.ButtonCSV = New System.Windows.Forms.Button
        Me.lbUpper = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.lbLower = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.cbHinmei = New System.Windows.Forms.ComboBox
        CType(Me.Chart, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(206, Byte), Integer), CType(CType(206, Byte), Integer), CType(CType(206, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(49, 12)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "はかりNo."
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(206, Byte), Integer), CType(CType(206, Byte), Integer), CType(CType(206, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(12, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(57, 12)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "はかり名称"
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(206, Byte), Integer), CType(CType(206, Byte), Integer), CType(CType(206, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(698, 6)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(67, 12)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "データの日付"
        '
        'ComboはかりNo.
        '
        Me.ComboはかりNo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboはかりNo.FormattingEnabled = True
        Me.ComboはかりNo.Location = New System.Drawing.Point(93, 6)
        Me.ComboはかりNo.Name = "ComboはかりNo"
        Me.ComboはかりNo.Size = New System.Drawing.Size(83, 20)
        Me.ComboはかりNo.TabIndex = 0
        '
        'Comboはかり名
        '
        Me.Comboはかり名.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Comboはかり名.FormattingEnabled = True
        Me.Comboはかり名.Location = New System.Drawing.Point(93, 37)
        Me.Comboはかり名.Name = "Comboはかり名"
        Me.Comboはかり名.Size = New System.Drawing.Size(188, 20)
        Me.Comboはかり名.TabIndex = 1
        '
        'Label日付
        '
        Me.Label日付.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label日付.BackColor = System.Drawing.Color.White
        Me.Label日付.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label日付.Location = New System.Drawing.Point(674, 20)
        Me.Label日付.Name = "Label日付"
        Me.Label日付.Size = New System.Drawing.Size(115, 16)
        Me.Label日付.TabIndex = 7
        Me.Label日付.Text = "2009年12月31日"
        Me.Label日付.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.FromArgb(CType(CType(206, Byte), Integer), CType(CType(206, Byte), Integer), CType(CType(206, Byte), Integer))
        Me.Label5.Location = New System.Drawing.Point(12, 118)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(41, 12)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "最大値"
        '
        'Label最大値
        '
        Me.Label最大値.BackColor = System.Drawing.Color.White
        Me.Label最大値.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label最大値.Location = New System.Drawing.Point(71, 116)
        Me.Label最大値.Name = "Label最大値"
        Me.Label最大値.Size = New System.Drawing.Size(71, 16)
        Me.Label最大値.TabIndex = 9
        Me.Label最大値.Text = "193"
        Me.Label最大値.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.FromArgb(CType(CType(206, Byte), Integer), CType(CType(206, Byte), Integer), CType(CType(206, Byte), Integer))
        Me.Label8.Location = New System.Drawing.Point(12, 150)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(41, 12)
        Me.Label8.TabIndex = 10
        Me.Label8.Text = "最小値"
        '
        'Label最小値
        '
        Me.Label最小値.BackColor = System.Drawing.Color.White
        Me.Label最小値.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label最小値.Location = New System.Drawing.Point(71, 148)
        Me.Label最小値.Name = "Label最小値"
        Me.Label最小値.Size = New System.Drawing.Size(71, 16)
        Me.Label最小値.TabIndex = 11
        Me.Label最小値.Text = "49"
        Me.Label最小値.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.FromArgb(CType(CType(206, Byte), Integer), CType(CType(206, Byte), Integer), CType(CType(206, Byte), Integer))
        Me.Label11.Location = New System.Drawing.Point(12, 246)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(41, 12)
        Me.Label11.TabIndex = 16
        Me.Label11.Text = "合計値"
        '
        'Label合計値
        '
        Me.Label合計値.BackColor = System.Drawing.Color.White
        Me.Label合計値.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label合計値.Location = New System.Drawing.Point(71, 244)
        Me.Label合計値.Name = "Label合計値"
        Me.Label合計値.Size = New System.Drawing.Size(71, 16)
        Me.Label合計値.TabIndex = 17
        Me.Label合計値.Text = "33071.2"
        Me.Label合計値.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.FromArgb(CType(CType(206, Byte), Integer), CType(CType(206, Byte), Integer), CType(CType(206, Byte), Integer))
        Me.Label14.Location = New System.Drawing.Point(12, 182)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(41, 12)
        Me.Label14.TabIndex = 12
        Me.Label14.Text = "平均値"
        '
        'Label平均値
        '
        Me.Label平均値.BackColor = System.Drawing.Color.White
        Me.Label平均値.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label平均値.Location = New System.Drawing.Point(71, 180)
        Me.Label平均値.Name = "Label平均値"
        Me.Label平均値.Size = New System.Drawing.Size(71, 16)
        Me.Label平均値.TabIndex = 13
        Me.Label平均値.Text = "123.4"
        Me.Label平均値.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.Color.FromArgb(CType(CType(206, Byte), Integer), CType(CType(206, Byte), Integer), CType(CType(206, Byte), Integer))
        Me.Label17.Location = New System.Drawing.Point(12, 214)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(53, 12)
        Me.Label17.TabIndex = 14
        Me.Label17.Text = "標準偏差"
        '
        'Label標準偏差
        '
        Me.Label標準偏差.BackColor = System.Drawing.Color.White
        Me.Label標準偏差.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label標準偏差.Location = New System.Drawing.Point(71, 212)
        Me.Label標準偏差.Name = "Label標準偏差"
        Me.Label標準偏差.Size = New System.Drawing.Size(71, 16)
        Me.Label標準偏差.TabIndex = 15
        Me.Label標準偏差.Text = "43.5"
        Me.Label標準偏差.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.FromArgb(CType(CType(206, Byte), Integer), CType(CType(206, Byte), Integer), CType(CType(206, Byte), Integer))
        Me.Label7.Location = New System.Drawing.Point(12, 278)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(53, 12)
        Me.Label7.TabIndex = 18
        Me.Label7.Text = "合計個数"
        '
        'Label合計個数
        '
        Me.Label合計個数.BackColor = System.Drawing.Color.White
        Me.Label合計個数.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label合計個数.Location = New System.Drawing.Point(71, 276)
        Me.Label合計個数.Name = "Label合計個数"
        Me.Label合計個数.Size = New System.Drawing.Size(71, 16)
        Me.Label合計個数.TabIndex = 19
        Me.Label合計個数.Text = "268"
        Me.Label合計個数.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Chart
        '
        Me.Chart.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Chart.BackColor = System.Drawing.Color.FromArgb(CType(CType(206, Byte), Integer), CType(CType(206, Byte), Integer), CType(CType(206, Byte), Integer))
        Me.Chart.Location = New System.Drawing.Point(148, 116)
        Me.Chart.Name = "Chart"
        Me.Chart.PropBag = resources.GetString("Chart.PropBag")
        Me.Chart.Size = New System.Drawing.Size(641, 445)
        Me.Chart.TabIndex = 20
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button1.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(234, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.Button1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button1.Font = New System.Drawing.Font("MS UI Gothic", 11.0!)
        Me.Button1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button1.Location = New System.Drawing.Point(12, 518)
        Me.Button1.Name = "Button1"
        Me.Button1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Button1.Size = New System.Drawing.Size(121, 43)
        Me.Button1.TabIndex = 3
        Me.Button1.Text = "閉じる"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'ButtonCSV
        '
        Me.ButtonCSV.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonCSV.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(234, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.ButtonCSV.Cursor = System.Windows.Forms.Cursors.Default
        Me.ButtonCSV.Font = New System.Drawing.Font("MS UI Gothic", 11.0!)
        Me.ButtonCSV.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ButtonCSV.Location = New System.Drawing.Point(12, 460)
        Me.ButtonCSV.Name = "ButtonCSV"
        Me.ButtonCSV.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ButtonCSV.Size = New System.Drawing.Size(121, 43)
        Me.ButtonCSV.TabIndex = 2
        Me.ButtonCSV.Text = "CSV書出"
        Me.ButtonCSV.UseVisualStyleBackColor = False
        '
        'lbUpper
        '
        Me.lbUpper.BackColor = System.Drawing.Color.White
        Me.lbUpper.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbUpper.Location = New System.Drawing.Point(360, 64)
        Me.lbUpper.Name = "lbUpper"
        Me.lbUpper.Size = New System.Drawing.Size(71, 16)
        Me.lbUpper.TabIndex = 32
        Me.lbUpper.Text = "2000"
        Me.lbUpper.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.FromArgb(CType(CType(206, Byte), Integer), CType(CType(206, Byte), Integer), CType(CType(206, Byte), Integer))
        Me.Label13.Location = New System.Drawing.Point(308, 66)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(41, 12)
        Me.Label13.TabIndex = 31
        Me.Label13.Text = "上限値"
        '
        'lbLower
        '
        Me.lbLower.BackColor = System.Drawing.Color.White
        Me.lbLower.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbLower.Location = New System.Drawing.Point(360, 36)
        Me.lbLower.Name = "lbLower"
        Me.lbLower.Size = New System.Drawing.Size(71, 16)
        Me.lbLower.TabIndex = 30
        Me.lbLower.Text = "1000"
        Me.lbLower.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.FromArgb(CType(CType(206, Byte), Integer), CType(CType(206, Byte), Integer), CType(CType(206, Byte), Integer))
        Me.Label10.Location = New System.Drawing.Point(308, 38)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(41, 12)
        Me.Label10.TabIndex = 29
        Me.Label10.Text = "下限値"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.FromArgb(CType(CType(206, Byte), Integer), CType(CType(206, Byte), Integer), CType(CType(206, Byte), Integer))
        Me.Label15.Location = New System.Drawing.Point(308, 10)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(29, 12)
        Me.Label15.TabIndex = 27
        Me.Label15.Text = "品名"
        '
        'cbHinmei
        '
        Me.cbHinmei.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbHinmei.FormattingEnabled = True
        Me.cbHinmei.Location = New System.Drawing.Point(360, 6)
        Me.cbHinmei.Name = "cbHinmei"
        Me.cbHinmei.Size = New System.Drawing.Size(188, 20)
        Me.cbHinmei.TabIndex = 33
        '
        'グラフ
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(206, Byte), Integer), CType(CType(206, Byte), Integer), CType(CType(206, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(792, 573)
        Me.Controls.Add(Me.cbHinmei)
        Me.Controls.Add(Me.lbUpper)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.lbLower)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.ButtonCSV)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Chart)
        Me.Controls.Add(Me.Comboはかり名)
        Me.Controls.Add(Me.ComboはかりNo)
        Me.Controls.Add(Me.Label合計個数)
        Me.Controls.Add(Me.Label標準偏差)
        Me.Controls.Add(Me.Label平均値)
        Me.Controls.Add(Me.Label合計値)
        Me.Controls.Add(Me.Label最小値)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Label最大値)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label日付)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.MinimumSize = New System.Drawing.Size(800, 600)
        Me.Name = "グラフ"
        Me.Text = "グラフ"
        CType(Me.Chart, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout

End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ComboはかりNo As System.Windows.Forms.ComboBox
    Friend WithEvents Comboはかり名 As System.Windows.Forms.ComboBox
    Friend WithEvents Label日付 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label最大値 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label最小値 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label合計値 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label平均値 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label標準偏差 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label合計個数 As System.Windows.Forms.Label
    Friend WithEvents Chart As C1.Win.C1Chart.C1Chart
    Public WithEvents Button1 As System.Windows.Forms.Button
    Public WithEvents ButtonCSV As System.Windows.Forms.Button
    Friend WithEvents lbUpper As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents lbLower As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents cbHinmei As System.Windows.Forms.ComboBox
End Class
