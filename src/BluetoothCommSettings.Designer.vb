<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Bluetooth通信設定
#Region "Windows フォーム デザイナによって生成されたコード "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'この呼び出しは、Windows フォーム デザイナで必要です。
		InitializeComponent()
	End Sub
	'Form は、コンポーネント一覧をクリーンアップするために dispose をオーバーライドします。
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Windows フォーム デザイナで必要です。
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents Cmdキャンセル As System.Windows.Forms.Button
	Public WithEvents Cmd_戻す As System.Windows.Forms.Button
	Public WithEvents Cmd登録 As System.Windows.Forms.Button
	Public WithEvents 閉じる As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents ファイル As System.Windows.Forms.ToolStripMenuItem
	'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
	'Windows フォーム デザイナを使用して変更できます。
	'コード エディタを使って変更しないでください。
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Bluetooth通信設定))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.Cmdキャンセル = New System.Windows.Forms.Button
		Me.Cmd_戻す = New System.Windows.Forms.Button
		Me.Cmd登録 = New System.Windows.Forms.Button
		Me.ファイル = New System.Windows.Forms.ToolStripMenuItem
		Me.閉じる = New System.Windows.Forms.ToolStripMenuItem
		Me.VSFG = New C1.Win.C1FlexGrid.C1FlexGrid
		Me.VSFG空き = New C1.Win.C1FlexGrid.C1FlexGrid
		Me.PictureBox1 = New System.Windows.Forms.PictureBox
		CType(Me.VSFG, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.VSFG空き, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'Cmdキャンセル
		'
		Me.Cmdキャンセル.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(234, Byte), Integer), CType(CType(234, Byte), Integer))
		Me.Cmdキャンセル.Cursor = System.Windows.Forms.Cursors.Default
		Me.Cmdキャンセル.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Cmdキャンセル.Location = New System.Drawing.Point(262, 341)
		Me.Cmdキャンセル.Name = "Cmdキャンセル"
		Me.Cmdキャンセル.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Cmdキャンセル.Size = New System.Drawing.Size(100, 43)
		Me.Cmdキャンセル.TabIndex = 2
		Me.Cmdキャンセル.Text = "キャンセル"
		Me.Cmdキャンセル.UseVisualStyleBackColor = False
		'
		'Cmd_戻す
		'
		Me.Cmd_戻す.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(234, Byte), Integer), CType(CType(234, Byte), Integer))
		Me.Cmd_戻す.Cursor = System.Windows.Forms.Cursors.Default
		Me.Cmd_戻す.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Cmd_戻す.Location = New System.Drawing.Point(143, 341)
		Me.Cmd_戻す.Name = "Cmd_戻す"
		Me.Cmd_戻す.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Cmd_戻す.Size = New System.Drawing.Size(100, 43)
		Me.Cmd_戻す.TabIndex = 3
		Me.Cmd_戻す.Text = "ポートを戻す"
		Me.Cmd_戻す.UseVisualStyleBackColor = False
		'
		'Cmd登録
		'
		Me.Cmd登録.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(234, Byte), Integer), CType(CType(234, Byte), Integer))
		Me.Cmd登録.Cursor = System.Windows.Forms.Cursors.Default
		Me.Cmd登録.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Cmd登録.Location = New System.Drawing.Point(24, 341)
		Me.Cmd登録.Name = "Cmd登録"
		Me.Cmd登録.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Cmd登録.Size = New System.Drawing.Size(100, 43)
		Me.Cmd登録.TabIndex = 4
		Me.Cmd登録.Text = "設定"
		Me.Cmd登録.UseVisualStyleBackColor = False
		'
		'ファイル
		'
		Me.ファイル.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.閉じる})
		Me.ファイル.Name = "ファイル"
		Me.ファイル.Size = New System.Drawing.Size(66, 20)
		Me.ファイル.Text = "ファイル(&F)"
		'
		'閉じる
		'
		Me.閉じる.Name = "閉じる"
		Me.閉じる.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
		Me.閉じる.Size = New System.Drawing.Size(152, 22)
		Me.閉じる.Text = "閉じる(&X)"
		'
		'VSFG
		'
		Me.VSFG.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
		Me.VSFG.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.None
		Me.VSFG.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
		Me.VSFG.ColumnInfo = resources.GetString("VSFG.ColumnInfo")
		Me.VSFG.Font = New System.Drawing.Font("MS UI Gothic", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.VSFG.Location = New System.Drawing.Point(24, 12)
		Me.VSFG.MaximumSize = New System.Drawing.Size(338, 313)
		Me.VSFG.MinimumSize = New System.Drawing.Size(338, 313)
		Me.VSFG.Name = "VSFG"
		Me.VSFG.Rows.Count = 1
		Me.VSFG.Rows.DefaultSize = 19
		Me.VSFG.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
		Me.VSFG.Size = New System.Drawing.Size(338, 313)
		Me.VSFG.StyleInfo = resources.GetString("VSFG.StyleInfo")
		Me.VSFG.TabIndex = 0
		'
		'VSFG空き
		'
		Me.VSFG空き.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
		Me.VSFG空き.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.None
		Me.VSFG空き.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
		Me.VSFG空き.ColumnInfo = "1,0,0,0,0,95,Columns:0{Width:104;Caption:""空きポート"";AllowEditing:False;Style:""Te" & _
			"xtAlign:CenterCenter;"";StyleFixed:""TextAlign:CenterCenter;"";}" & Global.Microsoft.VisualBasic.ChrW(9)
		Me.VSFG空き.Font = New System.Drawing.Font("MS UI Gothic", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.VSFG空き.Location = New System.Drawing.Point(416, 12)
		Me.VSFG空き.Name = "VSFG空き"
		Me.VSFG空き.Rows.Count = 1
		Me.VSFG空き.Rows.DefaultSize = 19
		Me.VSFG空き.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Cell
		Me.VSFG空き.Size = New System.Drawing.Size(109, 313)
		Me.VSFG空き.StyleInfo = resources.GetString("VSFG空き.StyleInfo")
		Me.VSFG空き.TabIndex = 1
		'
		'PictureBox1
		'
		Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
		Me.PictureBox1.Location = New System.Drawing.Point(371, 123)
		Me.PictureBox1.Name = "PictureBox1"
		Me.PictureBox1.Size = New System.Drawing.Size(32, 91)
		Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
		Me.PictureBox1.TabIndex = 10
		Me.PictureBox1.TabStop = False
		'
		'Bluetooth通信設定
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(206, Byte), Integer), CType(CType(206, Byte), Integer), CType(CType(206, Byte), Integer))
		Me.ClientSize = New System.Drawing.Size(549, 396)
		Me.Controls.Add(Me.PictureBox1)
		Me.Controls.Add(Me.VSFG空き)
		Me.Controls.Add(Me.VSFG)
		Me.Controls.Add(Me.Cmdキャンセル)
		Me.Controls.Add(Me.Cmd_戻す)
		Me.Controls.Add(Me.Cmd登録)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Location = New System.Drawing.Point(10, 29)
		Me.MaximizeBox = False
		Me.MaximumSize = New System.Drawing.Size(555, 421)
		Me.MinimizeBox = False
		Me.MinimumSize = New System.Drawing.Size(555, 421)
		Me.Name = "Bluetooth通信設定"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "Bluetooth通信設定"
		CType(Me.VSFG, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.VSFG空き, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub
	Friend WithEvents VSFG As C1.Win.C1FlexGrid.C1FlexGrid
	Friend WithEvents VSFG空き As C1.Win.C1FlexGrid.C1FlexGrid
	Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
#End Region 
End Class
