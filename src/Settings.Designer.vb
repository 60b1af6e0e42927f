<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class 設定
#Region "Windows フォーム デザイナで生成されたコード "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
	MyBase.New()
	'この呼び出しは Windows フォーム デザイナで必要です。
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
	Public WithEvents Cmd設定 As System.Windows.Forms.Button
	'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
	'Windows フォーム デザイナを使用して変更できます。
	'コード エディタを使って変更しないでください。
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(設定))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Cmdキャンセル = New System.Windows.Forms.Button
        Me.Cmd設定 = New System.Windows.Forms.Button
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.CheckLatestData = New System.Windows.Forms.CheckBox
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.OptAllShow = New System.Windows.Forms.RadioButton
        Me.OptDayShow = New System.Windows.Forms.RadioButton
        Me.DateTimePicker = New System.Windows.Forms.DateTimePicker
        Me.Check過去データ表示 = New System.Windows.Forms.CheckBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Combo分 = New System.Windows.Forms.ComboBox
        Me.Combo時 = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.Label9 = New System.Windows.Forms.Label
        Me.Optionデータ削除なし = New System.Windows.Forms.RadioButton
        Me.Optionデータ削除あり = New System.Windows.Forms.RadioButton
        Me.Text保存日数 = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.PictureBox4 = New System.Windows.Forms.PictureBox
        Me.PictureBox5 = New System.Windows.Forms.PictureBox
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.Label10 = New System.Windows.Forms.Label
        Me.optHakariNoMemory = New System.Windows.Forms.RadioButton
        Me.optHakariMemory = New System.Windows.Forms.RadioButton
        Me.Panel6 = New System.Windows.Forms.Panel
        Me.CheckBeepLH = New System.Windows.Forms.CheckBox
        Me.CheckDecideLH = New System.Windows.Forms.CheckBox
        Me.PictureBox6 = New System.Windows.Forms.PictureBox
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel5.SuspendLayout()
        Me.Panel6.SuspendLayout()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Cmdキャンセル
        '
        Me.Cmdキャンセル.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Cmdキャンセル.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(234, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.Cmdキャンセル.Cursor = System.Windows.Forms.Cursors.Default
        Me.Cmdキャンセル.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Cmdキャンセル.Location = New System.Drawing.Point(192, 527)
        Me.Cmdキャンセル.Name = "Cmdキャンセル"
        Me.Cmdキャンセル.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Cmdキャンセル.Size = New System.Drawing.Size(121, 43)
        Me.Cmdキャンセル.TabIndex = 5
        Me.Cmdキャンセル.Text = "キャンセル"
        Me.Cmdキャンセル.UseVisualStyleBackColor = False
        '
        'Cmd設定
        '
        Me.Cmd設定.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Cmd設定.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(234, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.Cmd設定.Cursor = System.Windows.Forms.Cursors.Default
        Me.Cmd設定.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Cmd設定.Location = New System.Drawing.Point(65, 527)
        Me.Cmd設定.Name = "Cmd設定"
        Me.Cmd設定.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Cmd設定.Size = New System.Drawing.Size(121, 43)
        Me.Cmd設定.TabIndex = 4
        Me.Cmd設定.Text = "設定"
        Me.Cmd設定.UseVisualStyleBackColor = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.CheckLatestData)
        Me.Panel1.Location = New System.Drawing.Point(27, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(320, 35)
        Me.Panel1.TabIndex = 6
        '
        'CheckLatestData
        '
        Me.CheckLatestData.BackColor = System.Drawing.Color.FromArgb(CType(CType(206, Byte), Integer), CType(CType(206, Byte), Integer), CType(CType(206, Byte), Integer))
        Me.CheckLatestData.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckLatestData.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckLatestData.Location = New System.Drawing.Point(0, 11)
        Me.CheckLatestData.Name = "CheckLatestData"
        Me.CheckLatestData.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckLatestData.Size = New System.Drawing.Size(298, 17)
        Me.CheckLatestData.TabIndex = 3
        Me.CheckLatestData.Text = "データ受信時、最新のデータを常に表示する"
        Me.CheckLatestData.UseVisualStyleBackColor = False
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.OptAllShow)
        Me.Panel2.Controls.Add(Me.OptDayShow)
        Me.Panel2.Controls.Add(Me.DateTimePicker)
        Me.Panel2.Controls.Add(Me.Check過去データ表示)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Location = New System.Drawing.Point(27, 47)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(320, 119)
        Me.Panel2.TabIndex = 7
        '
        'OptAllShow
        '
        Me.OptAllShow.BackColor = System.Drawing.Color.FromArgb(CType(CType(206, Byte), Integer), CType(CType(206, Byte), Integer), CType(CType(206, Byte), Integer))
        Me.OptAllShow.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptAllShow.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptAllShow.Location = New System.Drawing.Point(0, 8)
        Me.OptAllShow.Name = "OptAllShow"
        Me.OptAllShow.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptAllShow.Size = New System.Drawing.Size(297, 21)
        Me.OptAllShow.TabIndex = 3
        Me.OptAllShow.TabStop = True
        Me.OptAllShow.Text = "全ての受信データを表示する"
        Me.OptAllShow.UseVisualStyleBackColor = False
        '
        'OptDayShow
        '
        Me.OptDayShow.BackColor = System.Drawing.Color.FromArgb(CType(CType(206, Byte), Integer), CType(CType(206, Byte), Integer), CType(CType(206, Byte), Integer))
        Me.OptDayShow.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptDayShow.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptDayShow.Location = New System.Drawing.Point(0, 35)
        Me.OptDayShow.Name = "OptDayShow"
        Me.OptDayShow.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptDayShow.Size = New System.Drawing.Size(297, 21)
        Me.OptDayShow.TabIndex = 4
        Me.OptDayShow.TabStop = True
        Me.OptDayShow.Text = "1日の受信データのみ表示する"
        Me.OptDayShow.UseVisualStyleBackColor = False
        '
        'DateTimePicker
        '
        Me.DateTimePicker.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.DateTimePicker.Location = New System.Drawing.Point(19, 85)
        Me.DateTimePicker.Name = "DateTimePicker"
        Me.DateTimePicker.Size = New System.Drawing.Size(137, 22)
        Me.DateTimePicker.TabIndex = 1
        '
        'Check過去データ表示
        '
        Me.Check過去データ表示.BackColor = System.Drawing.Color.FromArgb(CType(CType(206, Byte), Integer), CType(CType(206, Byte), Integer), CType(CType(206, Byte), Integer))
        Me.Check過去データ表示.Cursor = System.Windows.Forms.Cursors.Default
        Me.Check過去データ表示.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Check過去データ表示.Location = New System.Drawing.Point(19, 62)
        Me.Check過去データ表示.Name = "Check過去データ表示"
        Me.Check過去データ表示.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Check過去データ表示.Size = New System.Drawing.Size(298, 17)
        Me.Check過去データ表示.TabIndex = 0
        Me.Check過去データ表示.Text = "過去の受信データを表示する"
        Me.Check過去データ表示.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(206, Byte), Integer), CType(CType(206, Byte), Integer), CType(CType(206, Byte), Integer))
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(162, 91)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(135, 17)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "の受信データを表示"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.Label8)
        Me.Panel3.Controls.Add(Me.Label4)
        Me.Panel3.Controls.Add(Me.Combo分)
        Me.Panel3.Controls.Add(Me.Combo時)
        Me.Panel3.Controls.Add(Me.Label1)
        Me.Panel3.Location = New System.Drawing.Point(27, 182)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(320, 56)
        Me.Panel3.TabIndex = 8
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(3, 6)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(149, 12)
        Me.Label8.TabIndex = 4
        Me.Label8.Text = "受信データの日付の起点時刻"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(206, Byte), Integer), CType(CType(206, Byte), Integer), CType(CType(206, Byte), Integer))
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(69, 31)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(20, 17)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "時"
        '
        'Combo分
        '
        Me.Combo分.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo分.FormattingEnabled = True
        Me.Combo分.Location = New System.Drawing.Point(95, 29)
        Me.Combo分.Name = "Combo分"
        Me.Combo分.Size = New System.Drawing.Size(44, 20)
        Me.Combo分.TabIndex = 2
        '
        'Combo時
        '
        Me.Combo時.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo時.FormattingEnabled = True
        Me.Combo時.Location = New System.Drawing.Point(19, 29)
        Me.Combo時.Name = "Combo時"
        Me.Combo時.Size = New System.Drawing.Size(44, 20)
        Me.Combo時.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(206, Byte), Integer), CType(CType(206, Byte), Integer), CType(CType(206, Byte), Integer))
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(145, 31)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(135, 17)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "分を起点に設定"
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.Label9)
        Me.Panel4.Controls.Add(Me.Optionデータ削除なし)
        Me.Panel4.Controls.Add(Me.Optionデータ削除あり)
        Me.Panel4.Controls.Add(Me.Text保存日数)
        Me.Panel4.Controls.Add(Me.Label5)
        Me.Panel4.Controls.Add(Me.Label2)
        Me.Panel4.Location = New System.Drawing.Point(27, 247)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(320, 113)
        Me.Panel4.TabIndex = 9
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(3, 6)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(91, 12)
        Me.Label9.TabIndex = 5
        Me.Label9.Text = "受信データの削除"
        '
        'Optionデータ削除なし
        '
        Me.Optionデータ削除なし.BackColor = System.Drawing.Color.FromArgb(CType(CType(206, Byte), Integer), CType(CType(206, Byte), Integer), CType(CType(206, Byte), Integer))
        Me.Optionデータ削除なし.Cursor = System.Windows.Forms.Cursors.Default
        Me.Optionデータ削除なし.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Optionデータ削除なし.Location = New System.Drawing.Point(19, 28)
        Me.Optionデータ削除なし.Name = "Optionデータ削除なし"
        Me.Optionデータ削除なし.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Optionデータ削除なし.Size = New System.Drawing.Size(57, 21)
        Me.Optionデータ削除なし.TabIndex = 0
        Me.Optionデータ削除なし.TabStop = True
        Me.Optionデータ削除なし.Text = "しない"
        Me.Optionデータ削除なし.UseVisualStyleBackColor = False
        '
        'Optionデータ削除あり
        '
        Me.Optionデータ削除あり.BackColor = System.Drawing.Color.FromArgb(CType(CType(206, Byte), Integer), CType(CType(206, Byte), Integer), CType(CType(206, Byte), Integer))
        Me.Optionデータ削除あり.Cursor = System.Windows.Forms.Cursors.Default
        Me.Optionデータ削除あり.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Optionデータ削除あり.Location = New System.Drawing.Point(19, 56)
        Me.Optionデータ削除あり.Name = "Optionデータ削除あり"
        Me.Optionデータ削除あり.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Optionデータ削除あり.Size = New System.Drawing.Size(73, 21)
        Me.Optionデータ削除あり.TabIndex = 1
        Me.Optionデータ削除あり.TabStop = True
        Me.Optionデータ削除あり.Text = "する"
        Me.Optionデータ削除あり.UseVisualStyleBackColor = False
        '
        'Text保存日数
        '
        Me.Text保存日数.AcceptsReturn = True
        Me.Text保存日数.BackColor = System.Drawing.SystemColors.Window
        Me.Text保存日数.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text保存日数.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Text保存日数.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text保存日数.Location = New System.Drawing.Point(71, 80)
        Me.Text保存日数.MaxLength = 0
        Me.Text保存日数.Name = "Text保存日数"
        Me.Text保存日数.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text保存日数.Size = New System.Drawing.Size(49, 23)
        Me.Text保存日数.TabIndex = 3
        Me.Text保存日数.Text = "30"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.FromArgb(CType(CType(206, Byte), Integer), CType(CType(206, Byte), Integer), CType(CType(206, Byte), Integer))
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(126, 84)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(117, 17)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "日以前のデータを削除"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(206, Byte), Integer), CType(CType(206, Byte), Integer), CType(CType(206, Byte), Integer))
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(19, 84)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(50, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "起動時、"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(13, 356)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(349, 4)
        Me.PictureBox1.TabIndex = 10
        Me.PictureBox1.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(15, 37)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(349, 4)
        Me.PictureBox2.TabIndex = 10
        Me.PictureBox2.TabStop = False
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(13, 162)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(349, 4)
        Me.PictureBox3.TabIndex = 10
        Me.PictureBox3.TabStop = False
        '
        'PictureBox4
        '
        Me.PictureBox4.Image = CType(resources.GetObject("PictureBox4.Image"), System.Drawing.Image)
        Me.PictureBox4.Location = New System.Drawing.Point(14, 237)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(349, 4)
        Me.PictureBox4.TabIndex = 10
        Me.PictureBox4.TabStop = False
        '
        'PictureBox5
        '
        Me.PictureBox5.Image = CType(resources.GetObject("PictureBox5.Image"), System.Drawing.Image)
        Me.PictureBox5.Location = New System.Drawing.Point(13, 444)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(349, 4)
        Me.PictureBox5.TabIndex = 14
        Me.PictureBox5.TabStop = False
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.Label10)
        Me.Panel5.Controls.Add(Me.optHakariNoMemory)
        Me.Panel5.Controls.Add(Me.optHakariMemory)
        Me.Panel5.Location = New System.Drawing.Point(27, 366)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(320, 82)
        Me.Panel5.TabIndex = 13
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(3, 6)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(66, 12)
        Me.Label10.TabIndex = 2
        Me.Label10.Text = "はかりに記憶"
        '
        'optHakariNoMemory
        '
        Me.optHakariNoMemory.BackColor = System.Drawing.Color.FromArgb(CType(CType(206, Byte), Integer), CType(CType(206, Byte), Integer), CType(CType(206, Byte), Integer))
        Me.optHakariNoMemory.Cursor = System.Windows.Forms.Cursors.Default
        Me.optHakariNoMemory.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optHakariNoMemory.Location = New System.Drawing.Point(19, 55)
        Me.optHakariNoMemory.Name = "optHakariNoMemory"
        Me.optHakariNoMemory.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optHakariNoMemory.Size = New System.Drawing.Size(141, 17)
        Me.optHakariNoMemory.TabIndex = 1
        Me.optHakariNoMemory.TabStop = True
        Me.optHakariNoMemory.Text = "しない"
        Me.optHakariNoMemory.UseVisualStyleBackColor = False
        '
        'optHakariMemory
        '
        Me.optHakariMemory.BackColor = System.Drawing.Color.FromArgb(CType(CType(206, Byte), Integer), CType(CType(206, Byte), Integer), CType(CType(206, Byte), Integer))
        Me.optHakariMemory.Cursor = System.Windows.Forms.Cursors.Default
        Me.optHakariMemory.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optHakariMemory.Location = New System.Drawing.Point(19, 27)
        Me.optHakariMemory.Name = "optHakariMemory"
        Me.optHakariMemory.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optHakariMemory.Size = New System.Drawing.Size(129, 21)
        Me.optHakariMemory.TabIndex = 0
        Me.optHakariMemory.TabStop = True
        Me.optHakariMemory.Text = "する"
        Me.optHakariMemory.UseVisualStyleBackColor = False
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.CheckBeepLH)
        Me.Panel6.Controls.Add(Me.CheckDecideLH)
        Me.Panel6.Location = New System.Drawing.Point(27, 454)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(320, 61)
        Me.Panel6.TabIndex = 13
        '
        'CheckBeepLH
        '
        Me.CheckBeepLH.AutoSize = True
        Me.CheckBeepLH.Location = New System.Drawing.Point(0, 35)
        Me.CheckBeepLH.Name = "CheckBeepLH"
        Me.CheckBeepLH.Size = New System.Drawing.Size(241, 16)
        Me.CheckBeepLH.TabIndex = 3
        Me.CheckBeepLH.Text = "適量範囲外のデータ受信時、警告音を鳴らす"
        Me.CheckBeepLH.UseVisualStyleBackColor = True
        '
        'CheckDecideLH
        '
        Me.CheckDecideLH.AutoSize = True
        Me.CheckDecideLH.Location = New System.Drawing.Point(0, 10)
        Me.CheckDecideLH.Name = "CheckDecideLH"
        Me.CheckDecideLH.Size = New System.Drawing.Size(250, 16)
        Me.CheckDecideLH.TabIndex = 3
        Me.CheckDecideLH.Text = "詳細画面で、適量範囲外のデータを色付けする"
        Me.CheckDecideLH.UseVisualStyleBackColor = True
        '
        'PictureBox6
        '
        Me.PictureBox6.Image = CType(resources.GetObject("PictureBox6.Image"), System.Drawing.Image)
        Me.PictureBox6.Location = New System.Drawing.Point(12, 511)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(349, 4)
        Me.PictureBox6.TabIndex = 14
        Me.PictureBox6.TabStop = False
        '
        '設定
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(206, Byte), Integer), CType(CType(206, Byte), Integer), CType(CType(206, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(376, 582)
        Me.Controls.Add(Me.PictureBox6)
        Me.Controls.Add(Me.Panel6)
        Me.Controls.Add(Me.PictureBox5)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.PictureBox3)
        Me.Controls.Add(Me.PictureBox4)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Cmdキャンセル)
        Me.Controls.Add(Me.Cmd設定)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "設定"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "設定"
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
#End Region
	Friend WithEvents Panel1 As System.Windows.Forms.Panel
	Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents DateTimePicker As System.Windows.Forms.DateTimePicker
    Public WithEvents Check過去データ表示 As System.Windows.Forms.CheckBox
    Public WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Combo分 As System.Windows.Forms.ComboBox
    Friend WithEvents Combo時 As System.Windows.Forms.ComboBox
    Public WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents Optionデータ削除なし As System.Windows.Forms.RadioButton
    Public WithEvents Optionデータ削除あり As System.Windows.Forms.RadioButton
    Public WithEvents Text保存日数 As System.Windows.Forms.TextBox
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Public WithEvents optHakariNoMemory As System.Windows.Forms.RadioButton
    Public WithEvents optHakariMemory As System.Windows.Forms.RadioButton
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox
    Friend WithEvents CheckDecideLH As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBeepLH As System.Windows.Forms.CheckBox
    Public WithEvents CheckLatestData As System.Windows.Forms.CheckBox
    Public WithEvents OptAllShow As System.Windows.Forms.RadioButton
    Public WithEvents OptDayShow As System.Windows.Forms.RadioButton
End Class
