<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CSV書出
	Inherits System.Windows.Forms.Form
#Region "Windows フォーム デザイナで生成されたコード "

	Public Sub New()
		MyBase.New()
		'この呼び出しは Windows フォーム デザイナで必要です。
		InitializeComponent()
	End Sub

	'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		Try
			If Disposing Then
				If Not components Is Nothing Then
					components.Dispose()
				End If
			End If
		Finally
			MyBase.Dispose(Disposing)
		End Try
	End Sub

	'Windows フォーム デザイナで必要です。
	Private components As System.ComponentModel.IContainer
	Friend WithEvents Button1 As System.Windows.Forms.Button
	Friend WithEvents Button2 As System.Windows.Forms.Button
	Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
	Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
	Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
	Public WithEvents CmdはかりON As System.Windows.Forms.Button
	Public WithEvents CmdはかりOFF As System.Windows.Forms.Button
	Public WithEvents LabelExpScale As System.Windows.Forms.Label
	Public WithEvents Cmd日付ON As System.Windows.Forms.Button
	Public WithEvents Cmd日付OFF As System.Windows.Forms.Button
	Public WithEvents LabelExpDate As System.Windows.Forms.Label
	Public WithEvents VSFGはかり As C1.Win.C1FlexGrid.C1FlexGrid
	Public WithEvents VSFG日付 As C1.Win.C1FlexGrid.C1FlexGrid
	Friend WithEvents CheckBoxScaleDiv As System.Windows.Forms.CheckBox
	Friend WithEvents CheckBoxDel As System.Windows.Forms.CheckBox
	Friend WithEvents CheckBoxDayDiv As System.Windows.Forms.CheckBox
	'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
	'Windows フォーム デザイナを使用して変更できます。  
	'コード エディタを使って変更しないでください。
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CSV書出))
		Me.Button1 = New System.Windows.Forms.Button
		Me.Button2 = New System.Windows.Forms.Button
		Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
		Me.GroupBox1 = New System.Windows.Forms.GroupBox
		Me.CheckBoxScaleDiv = New System.Windows.Forms.CheckBox
		Me.CheckBoxDel = New System.Windows.Forms.CheckBox
		Me.CheckBoxDayDiv = New System.Windows.Forms.CheckBox
		Me.GroupBox2 = New System.Windows.Forms.GroupBox
		Me.CmdはかりON = New System.Windows.Forms.Button
		Me.CmdはかりOFF = New System.Windows.Forms.Button
		Me.LabelExpScale = New System.Windows.Forms.Label
		Me.Cmd日付ON = New System.Windows.Forms.Button
		Me.Cmd日付OFF = New System.Windows.Forms.Button
		Me.LabelExpDate = New System.Windows.Forms.Label
		Me.VSFGはかり = New C1.Win.C1FlexGrid.C1FlexGrid
		Me.VSFG日付 = New C1.Win.C1FlexGrid.C1FlexGrid
		Me.GroupBox1.SuspendLayout()
		Me.GroupBox2.SuspendLayout()
		CType(Me.VSFGはかり, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.VSFG日付, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'Button1
		'
		Me.Button1.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(234, Byte), Integer), CType(CType(234, Byte), Integer))
		Me.Button1.Location = New System.Drawing.Point(132, 634)
		Me.Button1.Name = "Button1"
		Me.Button1.Size = New System.Drawing.Size(121, 43)
		Me.Button1.TabIndex = 2
		Me.Button1.Text = "上記内容で実行"
		Me.Button1.UseVisualStyleBackColor = False
		'
		'Button2
		'
		Me.Button2.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(234, Byte), Integer), CType(CType(234, Byte), Integer))
		Me.Button2.Location = New System.Drawing.Point(259, 634)
		Me.Button2.Name = "Button2"
		Me.Button2.Size = New System.Drawing.Size(121, 43)
		Me.Button2.TabIndex = 3
		Me.Button2.Text = "閉じる"
		Me.Button2.UseVisualStyleBackColor = False
		'
		'GroupBox1
		'
		Me.GroupBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(206, Byte), Integer), CType(CType(206, Byte), Integer), CType(CType(206, Byte), Integer))
		Me.GroupBox1.Controls.Add(Me.CheckBoxScaleDiv)
		Me.GroupBox1.Controls.Add(Me.CheckBoxDel)
		Me.GroupBox1.Controls.Add(Me.CheckBoxDayDiv)
		Me.GroupBox1.Location = New System.Drawing.Point(8, 523)
		Me.GroupBox1.Name = "GroupBox1"
		Me.GroupBox1.Size = New System.Drawing.Size(492, 105)
		Me.GroupBox1.TabIndex = 1
		Me.GroupBox1.TabStop = False
		Me.GroupBox1.Text = "詳細設定"
		'
		'CheckBoxScaleDiv
		'
		Me.CheckBoxScaleDiv.AutoSize = True
		Me.CheckBoxScaleDiv.BackColor = System.Drawing.Color.FromArgb(CType(CType(206, Byte), Integer), CType(CType(206, Byte), Integer), CType(CType(206, Byte), Integer))
		Me.CheckBoxScaleDiv.Location = New System.Drawing.Point(20, 48)
		Me.CheckBoxScaleDiv.Name = "CheckBoxScaleDiv"
		Me.CheckBoxScaleDiv.Size = New System.Drawing.Size(211, 16)
		Me.CheckBoxScaleDiv.TabIndex = 1
		Me.CheckBoxScaleDiv.Text = "CSVファイルを、はかりNo.ごとに作成する"
		Me.CheckBoxScaleDiv.UseVisualStyleBackColor = False
		'
		'CheckBoxDel
		'
		Me.CheckBoxDel.AutoSize = True
		Me.CheckBoxDel.BackColor = System.Drawing.Color.FromArgb(CType(CType(206, Byte), Integer), CType(CType(206, Byte), Integer), CType(CType(206, Byte), Integer))
		Me.CheckBoxDel.Location = New System.Drawing.Point(20, 78)
		Me.CheckBoxDel.Name = "CheckBoxDel"
		Me.CheckBoxDel.Size = New System.Drawing.Size(304, 16)
		Me.CheckBoxDel.TabIndex = 2
		Me.CheckBoxDel.Text = "CSVファイル書出後、データベースから受信データを削除する"
		Me.CheckBoxDel.UseVisualStyleBackColor = False
		'
		'CheckBoxDayDiv
		'
		Me.CheckBoxDayDiv.AutoSize = True
		Me.CheckBoxDayDiv.BackColor = System.Drawing.Color.FromArgb(CType(CType(206, Byte), Integer), CType(CType(206, Byte), Integer), CType(CType(206, Byte), Integer))
		Me.CheckBoxDayDiv.Location = New System.Drawing.Point(20, 18)
		Me.CheckBoxDayDiv.Name = "CheckBoxDayDiv"
		Me.CheckBoxDayDiv.Size = New System.Drawing.Size(191, 16)
		Me.CheckBoxDayDiv.TabIndex = 0
		Me.CheckBoxDayDiv.Text = "CSVファイルを、日付ごとに作成する"
		Me.CheckBoxDayDiv.UseVisualStyleBackColor = False
		'
		'GroupBox2
		'
		Me.GroupBox2.BackColor = System.Drawing.Color.FromArgb(CType(CType(206, Byte), Integer), CType(CType(206, Byte), Integer), CType(CType(206, Byte), Integer))
		Me.GroupBox2.Controls.Add(Me.CmdはかりON)
		Me.GroupBox2.Controls.Add(Me.CmdはかりOFF)
		Me.GroupBox2.Controls.Add(Me.LabelExpScale)
		Me.GroupBox2.Controls.Add(Me.Cmd日付ON)
		Me.GroupBox2.Controls.Add(Me.Cmd日付OFF)
		Me.GroupBox2.Controls.Add(Me.LabelExpDate)
		Me.GroupBox2.Controls.Add(Me.VSFGはかり)
		Me.GroupBox2.Controls.Add(Me.VSFG日付)
		Me.GroupBox2.Location = New System.Drawing.Point(8, 12)
		Me.GroupBox2.Name = "GroupBox2"
		Me.GroupBox2.Size = New System.Drawing.Size(492, 505)
		Me.GroupBox2.TabIndex = 0
		Me.GroupBox2.TabStop = False
		Me.GroupBox2.Text = "書出内容"
		'
		'CmdはかりON
		'
		Me.CmdはかりON.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(234, Byte), Integer), CType(CType(234, Byte), Integer))
		Me.CmdはかりON.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmdはかりON.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.CmdはかりON.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CmdはかりON.Location = New System.Drawing.Point(13, 319)
		Me.CmdはかりON.Name = "CmdはかりON"
		Me.CmdはかりON.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmdはかりON.Size = New System.Drawing.Size(111, 37)
		Me.CmdはかりON.TabIndex = 3
		Me.CmdはかりON.Text = "全てチェック"
		Me.CmdはかりON.UseVisualStyleBackColor = False
		'
		'CmdはかりOFF
		'
		Me.CmdはかりOFF.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(234, Byte), Integer), CType(CType(234, Byte), Integer))
		Me.CmdはかりOFF.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmdはかりOFF.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.CmdはかりOFF.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CmdはかりOFF.Location = New System.Drawing.Point(13, 362)
		Me.CmdはかりOFF.Name = "CmdはかりOFF"
		Me.CmdはかりOFF.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmdはかりOFF.Size = New System.Drawing.Size(111, 37)
		Me.CmdはかりOFF.TabIndex = 4
		Me.CmdはかりOFF.Text = "全て外す"
		Me.CmdはかりOFF.UseVisualStyleBackColor = False
		'
		'LabelExpScale
		'
		Me.LabelExpScale.BackColor = System.Drawing.Color.FromArgb(CType(CType(206, Byte), Integer), CType(CType(206, Byte), Integer), CType(CType(206, Byte), Integer))
		Me.LabelExpScale.Cursor = System.Windows.Forms.Cursors.Default
		Me.LabelExpScale.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.LabelExpScale.ForeColor = System.Drawing.SystemColors.ControlText
		Me.LabelExpScale.Location = New System.Drawing.Point(17, 274)
		Me.LabelExpScale.Name = "LabelExpScale"
		Me.LabelExpScale.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LabelExpScale.Size = New System.Drawing.Size(135, 21)
		Me.LabelExpScale.TabIndex = 74
		Me.LabelExpScale.Text = "CSV書出はかりNo"
		'
		'Cmd日付ON
		'
		Me.Cmd日付ON.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(234, Byte), Integer), CType(CType(234, Byte), Integer))
		Me.Cmd日付ON.Cursor = System.Windows.Forms.Cursors.Default
		Me.Cmd日付ON.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.Cmd日付ON.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Cmd日付ON.Location = New System.Drawing.Point(13, 71)
		Me.Cmd日付ON.Name = "Cmd日付ON"
		Me.Cmd日付ON.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Cmd日付ON.Size = New System.Drawing.Size(111, 37)
		Me.Cmd日付ON.TabIndex = 0
		Me.Cmd日付ON.Text = "全てチェック"
		Me.Cmd日付ON.UseVisualStyleBackColor = False
		'
		'Cmd日付OFF
		'
		Me.Cmd日付OFF.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(234, Byte), Integer), CType(CType(234, Byte), Integer))
		Me.Cmd日付OFF.Cursor = System.Windows.Forms.Cursors.Default
		Me.Cmd日付OFF.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.Cmd日付OFF.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Cmd日付OFF.Location = New System.Drawing.Point(13, 114)
		Me.Cmd日付OFF.Name = "Cmd日付OFF"
		Me.Cmd日付OFF.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Cmd日付OFF.Size = New System.Drawing.Size(111, 37)
		Me.Cmd日付OFF.TabIndex = 1
		Me.Cmd日付OFF.Text = "全て外す"
		Me.Cmd日付OFF.UseVisualStyleBackColor = False
		'
		'LabelExpDate
		'
		Me.LabelExpDate.BackColor = System.Drawing.Color.FromArgb(CType(CType(206, Byte), Integer), CType(CType(206, Byte), Integer), CType(CType(206, Byte), Integer))
		Me.LabelExpDate.Cursor = System.Windows.Forms.Cursors.Default
		Me.LabelExpDate.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.LabelExpDate.ForeColor = System.Drawing.SystemColors.ControlText
		Me.LabelExpDate.Location = New System.Drawing.Point(17, 26)
		Me.LabelExpDate.Name = "LabelExpDate"
		Me.LabelExpDate.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LabelExpDate.Size = New System.Drawing.Size(135, 21)
		Me.LabelExpDate.TabIndex = 71
		Me.LabelExpDate.Text = "CSV書出日付"
		'
		'VSFGはかり
		'
		Me.VSFGはかり.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
		Me.VSFGはかり.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.None
		Me.VSFGはかり.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
		Me.VSFGはかり.ColumnInfo = resources.GetString("VSFGはかり.ColumnInfo")
		Me.VSFGはかり.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.VSFGはかり.HighLight = C1.Win.C1FlexGrid.HighLightEnum.Never
		Me.VSFGはかり.Location = New System.Drawing.Point(158, 274)
		Me.VSFGはかり.Name = "VSFGはかり"
		Me.VSFGはかり.Rows.Count = 2
		Me.VSFGはかり.Rows.DefaultSize = 16
		Me.VSFGはかり.Rows.MinSize = 20
		Me.VSFGはかり.Size = New System.Drawing.Size(328, 225)
		Me.VSFGはかり.StyleInfo = resources.GetString("VSFGはかり.StyleInfo")
		Me.VSFGはかり.TabIndex = 5
		'
		'VSFG日付
		'
		Me.VSFG日付.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
		Me.VSFG日付.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.None
		Me.VSFG日付.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
		Me.VSFG日付.ColumnInfo = resources.GetString("VSFG日付.ColumnInfo")
		Me.VSFG日付.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.VSFG日付.HighLight = C1.Win.C1FlexGrid.HighLightEnum.Never
		Me.VSFG日付.Location = New System.Drawing.Point(158, 26)
		Me.VSFG日付.Name = "VSFG日付"
		Me.VSFG日付.Rows.Count = 2
		Me.VSFG日付.Rows.DefaultSize = 16
		Me.VSFG日付.Rows.MinSize = 20
		Me.VSFG日付.Size = New System.Drawing.Size(222, 221)
		Me.VSFG日付.StyleInfo = resources.GetString("VSFG日付.StyleInfo")
		Me.VSFG日付.TabIndex = 2
		'
		'CSV書出
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(206, Byte), Integer), CType(CType(206, Byte), Integer), CType(CType(206, Byte), Integer))
		Me.ClientSize = New System.Drawing.Size(504, 681)
		Me.Controls.Add(Me.GroupBox2)
		Me.Controls.Add(Me.GroupBox1)
		Me.Controls.Add(Me.Button2)
		Me.Controls.Add(Me.Button1)
		Me.MaximumSize = New System.Drawing.Size(520, 720)
		Me.MinimumSize = New System.Drawing.Size(520, 720)
		Me.Name = "CSV書出"
		Me.Text = "CSV書出"
		Me.GroupBox1.ResumeLayout(False)
		Me.GroupBox1.PerformLayout()
		Me.GroupBox2.ResumeLayout(False)
		CType(Me.VSFGはかり, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.VSFG日付, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub
#End Region 
End Class
