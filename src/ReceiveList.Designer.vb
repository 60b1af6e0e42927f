<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class 受信リスト
#Region "Windows フォーム デザイナで生成されたコード "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'この呼び出しは Windows フォーム デザイナで必要です。
		InitializeComponent()
	End Sub
	'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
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
	Public WithEvents Combo表示 As System.Windows.Forms.ComboBox
	Public WithEvents Cmd通信設定 As System.Windows.Forms.Button
	Public WithEvents Cmd削除 As System.Windows.Forms.Button
	Public WithEvents CmdCSV書出 As System.Windows.Forms.Button
	Public WithEvents Cmd終了 As System.Windows.Forms.Button
	Public WithEvents Cmd設定 As System.Windows.Forms.Button
	Public WithEvents Cmd通信開始中断 As System.Windows.Forms.Button
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents 受信データLabel As System.Windows.Forms.Label
	Public WithEvents 終了 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents ファイル As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents 取扱説明書 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents バージョン情報 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents ヘルプ As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents 再接続 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents ポップはかり番号 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(受信リスト))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Combo表示 = New System.Windows.Forms.ComboBox()
        Me.Cmd通信設定 = New System.Windows.Forms.Button()
        Me.Cmd削除 = New System.Windows.Forms.Button()
        Me.CmdCSV書出 = New System.Windows.Forms.Button()
        Me.Cmd終了 = New System.Windows.Forms.Button()
        Me.Cmd設定 = New System.Windows.Forms.Button()
        Me.Cmd通信開始中断 = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.受信データLabel = New System.Windows.Forms.Label()
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
        Me.ファイル = New System.Windows.Forms.ToolStripMenuItem()
        Me.終了 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ヘルプ = New System.Windows.Forms.ToolStripMenuItem()
        Me.セットアップガイドの参照SToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.取扱説明書 = New System.Windows.Forms.ToolStripMenuItem()
        Me.バージョン情報 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ポップはかり番号 = New System.Windows.Forms.ToolStripMenuItem()
        Me.再接続 = New System.Windows.Forms.ToolStripMenuItem()
        Me.VSFG = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.Cmd機種一覧 = New System.Windows.Forms.Button()
        Me.Cmd表示項目 = New System.Windows.Forms.Button()
        Me.はかり名称表示Label = New System.Windows.Forms.Label()
        Me.LabelMes = New System.Windows.Forms.Label()
        Me.ProgressBar = New System.Windows.Forms.ProgressBar()
        Me.Buttonグラフ = New System.Windows.Forms.Button()
        Me.Image2 = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.cmd品種設定 = New System.Windows.Forms.Button()
        Me.MainMenu1.SuspendLayout()
        CType(Me.VSFG, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Image2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Combo表示
        '
        Me.Combo表示.BackColor = System.Drawing.SystemColors.Window
        Me.Combo表示.Cursor = System.Windows.Forms.Cursors.Default
        Me.Combo表示.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo表示.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Combo表示.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Combo表示.Location = New System.Drawing.Point(45, 160)
        Me.Combo表示.Name = "Combo表示"
        Me.Combo表示.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Combo表示.Size = New System.Drawing.Size(85, 27)
        Me.Combo表示.TabIndex = 1
        '
        'Cmd通信設定
        '
        Me.Cmd通信設定.BackColor = System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(231, Byte), Integer))
        Me.Cmd通信設定.Cursor = System.Windows.Forms.Cursors.Default
        Me.Cmd通信設定.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Cmd通信設定.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Cmd通信設定.Location = New System.Drawing.Point(27, 536)
        Me.Cmd通信設定.Name = "Cmd通信設定"
        Me.Cmd通信設定.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Cmd通信設定.Size = New System.Drawing.Size(121, 43)
        Me.Cmd通信設定.TabIndex = 8
        Me.Cmd通信設定.Text = "通信設定"
        Me.Cmd通信設定.UseVisualStyleBackColor = False
        '
        'Cmd削除
        '
        Me.Cmd削除.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(1, Byte), Integer))
        Me.Cmd削除.Cursor = System.Windows.Forms.Cursors.Default
        Me.Cmd削除.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Cmd削除.ForeColor = System.Drawing.Color.White
        Me.Cmd削除.Location = New System.Drawing.Point(27, 368)
        Me.Cmd削除.Name = "Cmd削除"
        Me.Cmd削除.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Cmd削除.Size = New System.Drawing.Size(121, 43)
        Me.Cmd削除.TabIndex = 5
        Me.Cmd削除.Text = "選択データ削除"
        Me.Cmd削除.UseVisualStyleBackColor = False
        '
        'CmdCSV書出
        '
        Me.CmdCSV書出.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(234, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.CmdCSV書出.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdCSV書出.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CmdCSV書出.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdCSV書出.Location = New System.Drawing.Point(27, 312)
        Me.CmdCSV書出.Name = "CmdCSV書出"
        Me.CmdCSV書出.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdCSV書出.Size = New System.Drawing.Size(121, 43)
        Me.CmdCSV書出.TabIndex = 4
        Me.CmdCSV書出.Text = "CSV書出"
        Me.CmdCSV書出.UseVisualStyleBackColor = False
        '
        'Cmd終了
        '
        Me.Cmd終了.BackColor = System.Drawing.Color.FromArgb(CType(CType(8, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.Cmd終了.Cursor = System.Windows.Forms.Cursors.Default
        Me.Cmd終了.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Cmd終了.ForeColor = System.Drawing.Color.White
        Me.Cmd終了.Location = New System.Drawing.Point(27, 648)
        Me.Cmd終了.Name = "Cmd終了"
        Me.Cmd終了.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Cmd終了.Size = New System.Drawing.Size(121, 43)
        Me.Cmd終了.TabIndex = 9
        Me.Cmd終了.Text = "終　　了"
        Me.Cmd終了.UseVisualStyleBackColor = False
        '
        'Cmd設定
        '
        Me.Cmd設定.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(234, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.Cmd設定.Cursor = System.Windows.Forms.Cursors.Default
        Me.Cmd設定.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Cmd設定.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Cmd設定.Location = New System.Drawing.Point(27, 200)
        Me.Cmd設定.Name = "Cmd設定"
        Me.Cmd設定.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Cmd設定.Size = New System.Drawing.Size(121, 43)
        Me.Cmd設定.TabIndex = 2
        Me.Cmd設定.Text = "設　　定"
        Me.Cmd設定.UseVisualStyleBackColor = False
        '
        'Cmd通信開始中断
        '
        Me.Cmd通信開始中断.BackColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(210, Byte), Integer), CType(CType(160, Byte), Integer))
        Me.Cmd通信開始中断.Cursor = System.Windows.Forms.Cursors.Default
        Me.Cmd通信開始中断.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Cmd通信開始中断.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Cmd通信開始中断.Location = New System.Drawing.Point(27, 480)
        Me.Cmd通信開始中断.Name = "Cmd通信開始中断"
        Me.Cmd通信開始中断.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Cmd通信開始中断.Size = New System.Drawing.Size(121, 43)
        Me.Cmd通信開始中断.TabIndex = 7
        Me.Cmd通信開始中断.Text = "通信開始"
        Me.Cmd通信開始中断.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(46, 140)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(89, 16)
        Me.Label1.TabIndex = 18
        Me.Label1.Text = "表示はかり"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '受信データLabel
        '
        Me.受信データLabel.BackColor = System.Drawing.Color.Transparent
        Me.受信データLabel.Cursor = System.Windows.Forms.Cursors.Default
        Me.受信データLabel.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.受信データLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.受信データLabel.Location = New System.Drawing.Point(537, 39)
        Me.受信データLabel.Name = "受信データLabel"
        Me.受信データLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.受信データLabel.Size = New System.Drawing.Size(105, 21)
        Me.受信データLabel.TabIndex = 9
        Me.受信データLabel.Text = "受信データ"
        Me.受信データLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.受信データLabel.Visible = False
        '
        'MainMenu1
        '
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ファイル, Me.ヘルプ, Me.ポップはかり番号})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(1016, 24)
        Me.MainMenu1.TabIndex = 21
        '
        'ファイル
        '
        Me.ファイル.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.終了})
        Me.ファイル.Name = "ファイル"
        Me.ファイル.Size = New System.Drawing.Size(66, 20)
        Me.ファイル.Text = "ファイル(&F)"
        '
        '終了
        '
        Me.終了.Name = "終了"
        Me.終了.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.終了.Size = New System.Drawing.Size(146, 22)
        Me.終了.Text = "終了(&X)"
        '
        'ヘルプ
        '
        Me.ヘルプ.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.セットアップガイドの参照SToolStripMenuItem, Me.取扱説明書, Me.バージョン情報})
        Me.ヘルプ.Name = "ヘルプ"
        Me.ヘルプ.Size = New System.Drawing.Size(62, 20)
        Me.ヘルプ.Text = "ヘルプ(&H)"
        '
        'セットアップガイドの参照SToolStripMenuItem
        '
        Me.セットアップガイドの参照SToolStripMenuItem.Name = "セットアップガイドの参照SToolStripMenuItem"
        Me.セットアップガイドの参照SToolStripMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.セットアップガイドの参照SToolStripMenuItem.Text = "セットアップガイドの参照(&S) ..."
        '
        '取扱説明書
        '
        Me.取扱説明書.Name = "取扱説明書"
        Me.取扱説明書.Size = New System.Drawing.Size(207, 22)
        Me.取扱説明書.Text = "取扱説明書の参照(&H) ..."
        '
        'バージョン情報
        '
        Me.バージョン情報.Name = "バージョン情報"
        Me.バージョン情報.Size = New System.Drawing.Size(207, 22)
        Me.バージョン情報.Text = "バージョン情報(&A) ..."
        '
        'ポップはかり番号
        '
        Me.ポップはかり番号.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.再接続})
        Me.ポップはかり番号.Name = "ポップはかり番号"
        Me.ポップはかり番号.Size = New System.Drawing.Size(91, 20)
        Me.ポップはかり番号.Text = "POPはかり番号"
        Me.ポップはかり番号.Visible = False
        '
        '再接続
        '
        Me.再接続.Name = "再接続"
        Me.再接続.Size = New System.Drawing.Size(106, 22)
        Me.再接続.Text = "再接続"
        '
        'VSFG
        '
        Me.VSFG.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.VSFG.AllowEditing = False
        Me.VSFG.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.VSFG.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.VSFG.ColumnInfo = resources.GetString("VSFG.ColumnInfo")
        Me.VSFG.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.VSFG.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.VSFG.Location = New System.Drawing.Point(191, 63)
        Me.VSFG.Name = "VSFG"
        Me.VSFG.Rows.DefaultSize = 20
        Me.VSFG.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.RowRange
        Me.VSFG.Size = New System.Drawing.Size(797, 572)
        Me.VSFG.StyleInfo = resources.GetString("VSFG.StyleInfo")
        Me.VSFG.TabIndex = 0
        '
        'Cmd機種一覧
        '
        Me.Cmd機種一覧.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Cmd機種一覧.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(234, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.Cmd機種一覧.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Cmd機種一覧.Location = New System.Drawing.Point(855, 649)
        Me.Cmd機種一覧.Name = "Cmd機種一覧"
        Me.Cmd機種一覧.Size = New System.Drawing.Size(133, 43)
        Me.Cmd機種一覧.TabIndex = 10
        Me.Cmd機種一覧.Text = "機種一覧"
        Me.Cmd機種一覧.UseVisualStyleBackColor = False
        '
        'Cmd表示項目
        '
        Me.Cmd表示項目.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(234, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.Cmd表示項目.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Cmd表示項目.Location = New System.Drawing.Point(27, 256)
        Me.Cmd表示項目.Name = "Cmd表示項目"
        Me.Cmd表示項目.Size = New System.Drawing.Size(121, 42)
        Me.Cmd表示項目.TabIndex = 3
        Me.Cmd表示項目.Text = "表示・書出項目"
        Me.Cmd表示項目.UseVisualStyleBackColor = False
        '
        'はかり名称表示Label
        '
        Me.はかり名称表示Label.AutoSize = True
        Me.はかり名称表示Label.BackColor = System.Drawing.Color.Transparent
        Me.はかり名称表示Label.Cursor = System.Windows.Forms.Cursors.Default
        Me.はかり名称表示Label.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.はかり名称表示Label.ForeColor = System.Drawing.Color.FromArgb(CType(CType(10, Byte), Integer), CType(CType(36, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.はかり名称表示Label.Location = New System.Drawing.Point(188, 39)
        Me.はかり名称表示Label.Name = "はかり名称表示Label"
        Me.はかり名称表示Label.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.はかり名称表示Label.Size = New System.Drawing.Size(89, 16)
        Me.はかり名称表示Label.TabIndex = 104
        Me.はかり名称表示Label.Text = "はかり名称"
        Me.はかり名称表示Label.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LabelMes
        '
        Me.LabelMes.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LabelMes.AutoSize = True
        Me.LabelMes.BackColor = System.Drawing.Color.Transparent
        Me.LabelMes.Location = New System.Drawing.Point(189, 650)
        Me.LabelMes.Name = "LabelMes"
        Me.LabelMes.Size = New System.Drawing.Size(53, 12)
        Me.LabelMes.TabIndex = 105
        Me.LabelMes.Text = "LabelMes"
        '
        'ProgressBar
        '
        Me.ProgressBar.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProgressBar.BackColor = System.Drawing.Color.White
        Me.ProgressBar.Location = New System.Drawing.Point(191, 665)
        Me.ProgressBar.Name = "ProgressBar"
        Me.ProgressBar.Size = New System.Drawing.Size(658, 27)
        Me.ProgressBar.TabIndex = 106
        '
        'Buttonグラフ
        '
        Me.Buttonグラフ.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(234, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.Buttonグラフ.Cursor = System.Windows.Forms.Cursors.Default
        Me.Buttonグラフ.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Buttonグラフ.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Buttonグラフ.Location = New System.Drawing.Point(27, 424)
        Me.Buttonグラフ.Name = "Buttonグラフ"
        Me.Buttonグラフ.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Buttonグラフ.Size = New System.Drawing.Size(121, 43)
        Me.Buttonグラフ.TabIndex = 6
        Me.Buttonグラフ.Text = "グラフ"
        Me.Buttonグラフ.UseVisualStyleBackColor = False
        '
        'Image2
        '
        Me.Image2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Image2.Image = CType(resources.GetObject("Image2.Image"), System.Drawing.Image)
        Me.Image2.Location = New System.Drawing.Point(0, 24)
        Me.Image2.Name = "Image2"
        Me.Image2.Size = New System.Drawing.Size(167, 70)
        Me.Image2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Image2.TabIndex = 279
        Me.Image2.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(765, 24)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(251, 29)
        Me.PictureBox1.TabIndex = 280
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Visible = False
        '
        'BackgroundWorker1
        '
        Me.BackgroundWorker1.WorkerReportsProgress = True
        '
        'cmd品種設定
        '
        Me.cmd品種設定.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(234, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.cmd品種設定.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmd品種設定.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmd品種設定.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmd品種設定.Location = New System.Drawing.Point(27, 592)
        Me.cmd品種設定.Name = "cmd品種設定"
        Me.cmd品種設定.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmd品種設定.Size = New System.Drawing.Size(121, 43)
        Me.cmd品種設定.TabIndex = 287
        Me.cmd品種設定.Text = "品種設定"
        Me.cmd品種設定.UseVisualStyleBackColor = False
        '
        '受信リスト
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(206, Byte), Integer), CType(CType(206, Byte), Integer), CType(CType(206, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1016, 711)
        Me.Controls.Add(Me.cmd品種設定)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Image2)
        Me.Controls.Add(Me.Buttonグラフ)
        Me.Controls.Add(Me.ProgressBar)
        Me.Controls.Add(Me.LabelMes)
        Me.Controls.Add(Me.はかり名称表示Label)
        Me.Controls.Add(Me.Cmd表示項目)
        Me.Controls.Add(Me.Cmd機種一覧)
        Me.Controls.Add(Me.VSFG)
        Me.Controls.Add(Me.Combo表示)
        Me.Controls.Add(Me.Cmd通信設定)
        Me.Controls.Add(Me.Cmd削除)
        Me.Controls.Add(Me.CmdCSV書出)
        Me.Controls.Add(Me.Cmd終了)
        Me.Controls.Add(Me.Cmd設定)
        Me.Controls.Add(Me.Cmd通信開始中断)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.受信データLabel)
        Me.Controls.Add(Me.MainMenu1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(11, 30)
        Me.MinimumSize = New System.Drawing.Size(1024, 738)
        Me.Name = "受信リスト"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "DRAVEVIA-Z"
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        CType(Me.VSFG, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Image2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents VSFG As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents Cmd機種一覧 As System.Windows.Forms.Button
    Friend WithEvents Cmd表示項目 As System.Windows.Forms.Button
    Public WithEvents はかり名称表示Label As System.Windows.Forms.Label
    Friend WithEvents LabelMes As System.Windows.Forms.Label
    Friend WithEvents ProgressBar As System.Windows.Forms.ProgressBar
    Public WithEvents Buttonグラフ As System.Windows.Forms.Button
    Public WithEvents Image2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents セットアップガイドの参照SToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents cmd品種設定 As System.Windows.Forms.Button
#End Region
End Class
