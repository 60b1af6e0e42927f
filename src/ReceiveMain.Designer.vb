<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class 受信メイン
    Inherits System.Windows.Forms.Form

#Region "Windows フォーム デザイナで生成されたコード "
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(受信メイン))
        Me.Cmd通信設定 = New System.Windows.Forms.Button
        Me.CmdCSV書出 = New System.Windows.Forms.Button
        Me.Cmd終了 = New System.Windows.Forms.Button
        Me.Cmd設定 = New System.Windows.Forms.Button
        Me.詳細 = New System.Windows.Forms.Button
        Me.Timer問い合わせ = New System.Windows.Forms.Timer(Me.components)
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.重量Label30 = New System.Windows.Forms.Label
        Me.重量Label29 = New System.Windows.Forms.Label
        Me.重量Label28 = New System.Windows.Forms.Label
        Me.重量Label27 = New System.Windows.Forms.Label
        Me.重量Label26 = New System.Windows.Forms.Label
        Me.名称Label30 = New System.Windows.Forms.Label
        Me.名称Label29 = New System.Windows.Forms.Label
        Me.名称Label28 = New System.Windows.Forms.Label
        Me.名称Label27 = New System.Windows.Forms.Label
        Me.名称Label26 = New System.Windows.Forms.Label
        Me.重量Label25 = New System.Windows.Forms.Label
        Me.重量Label24 = New System.Windows.Forms.Label
        Me.重量Label23 = New System.Windows.Forms.Label
        Me.重量Label22 = New System.Windows.Forms.Label
        Me.重量Label21 = New System.Windows.Forms.Label
        Me.名称Label25 = New System.Windows.Forms.Label
        Me.名称Label24 = New System.Windows.Forms.Label
        Me.名称Label23 = New System.Windows.Forms.Label
        Me.名称Label22 = New System.Windows.Forms.Label
        Me.名称Label21 = New System.Windows.Forms.Label
        Me.重量Label20 = New System.Windows.Forms.Label
        Me.重量Label19 = New System.Windows.Forms.Label
        Me.重量Label18 = New System.Windows.Forms.Label
        Me.重量Label17 = New System.Windows.Forms.Label
        Me.重量Label16 = New System.Windows.Forms.Label
        Me.名称Label20 = New System.Windows.Forms.Label
        Me.名称Label19 = New System.Windows.Forms.Label
        Me.名称Label18 = New System.Windows.Forms.Label
        Me.名称Label17 = New System.Windows.Forms.Label
        Me.名称Label16 = New System.Windows.Forms.Label
        Me.重量Label15 = New System.Windows.Forms.Label
        Me.重量Label14 = New System.Windows.Forms.Label
        Me.重量Label13 = New System.Windows.Forms.Label
        Me.重量Label12 = New System.Windows.Forms.Label
        Me.重量Label11 = New System.Windows.Forms.Label
        Me.名称Label15 = New System.Windows.Forms.Label
        Me.名称Label14 = New System.Windows.Forms.Label
        Me.名称Label13 = New System.Windows.Forms.Label
        Me.名称Label12 = New System.Windows.Forms.Label
        Me.名称Label11 = New System.Windows.Forms.Label
        Me.重量Label10 = New System.Windows.Forms.Label
        Me.重量Label9 = New System.Windows.Forms.Label
        Me.重量Label8 = New System.Windows.Forms.Label
        Me.重量Label7 = New System.Windows.Forms.Label
        Me.重量Label6 = New System.Windows.Forms.Label
        Me.名称Label10 = New System.Windows.Forms.Label
        Me.名称Label9 = New System.Windows.Forms.Label
        Me.名称Label8 = New System.Windows.Forms.Label
        Me.名称Label7 = New System.Windows.Forms.Label
        Me.名称Label6 = New System.Windows.Forms.Label
        Me.重量Label5 = New System.Windows.Forms.Label
        Me.重量Label4 = New System.Windows.Forms.Label
        Me.重量Label3 = New System.Windows.Forms.Label
        Me.重量Label2 = New System.Windows.Forms.Label
        Me.重量Label1 = New System.Windows.Forms.Label
        Me.名称Label5 = New System.Windows.Forms.Label
        Me.名称Label4 = New System.Windows.Forms.Label
        Me.名称Label3 = New System.Windows.Forms.Label
        Me.名称Label2 = New System.Windows.Forms.Label
        Me.名称Label1 = New System.Windows.Forms.Label
        Me.はかり1 = New System.Windows.Forms.Label
        Me.はかり2 = New System.Windows.Forms.Label
        Me.はかり3 = New System.Windows.Forms.Label
        Me.はかり4 = New System.Windows.Forms.Label
        Me.はかり5 = New System.Windows.Forms.Label
        Me.はかり10 = New System.Windows.Forms.Label
        Me.はかり9 = New System.Windows.Forms.Label
        Me.はかり8 = New System.Windows.Forms.Label
        Me.はかり7 = New System.Windows.Forms.Label
        Me.はかり6 = New System.Windows.Forms.Label
        Me.はかり15 = New System.Windows.Forms.Label
        Me.はかり14 = New System.Windows.Forms.Label
        Me.はかり13 = New System.Windows.Forms.Label
        Me.はかり12 = New System.Windows.Forms.Label
        Me.はかり11 = New System.Windows.Forms.Label
        Me.はかり20 = New System.Windows.Forms.Label
        Me.はかり19 = New System.Windows.Forms.Label
        Me.はかり18 = New System.Windows.Forms.Label
        Me.はかり17 = New System.Windows.Forms.Label
        Me.はかり16 = New System.Windows.Forms.Label
        Me.はかり25 = New System.Windows.Forms.Label
        Me.はかり24 = New System.Windows.Forms.Label
        Me.はかり23 = New System.Windows.Forms.Label
        Me.はかり22 = New System.Windows.Forms.Label
        Me.はかり21 = New System.Windows.Forms.Label
        Me.はかり30 = New System.Windows.Forms.Label
        Me.はかり29 = New System.Windows.Forms.Label
        Me.はかり28 = New System.Windows.Forms.Label
        Me.はかり27 = New System.Windows.Forms.Label
        Me.はかり26 = New System.Windows.Forms.Label
        Me.Cmd通信開始中断 = New System.Windows.Forms.Button
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.再接続ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem1_Check1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1_Check2 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1_Check3 = New System.Windows.Forms.ToolStripMenuItem
        Me.ContextMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem2_Check1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem2_Check2 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem2_Check3 = New System.Windows.Forms.ToolStripMenuItem
        Me.ContextMenuStrip3 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem3_Check1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem3_Check2 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem3_Check3 = New System.Windows.Forms.ToolStripMenuItem
        Me.ContextMenuStrip4 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem4_Check1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem4_Check2 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem4_Check3 = New System.Windows.Forms.ToolStripMenuItem
        Me.ContextMenuStrip5 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem5_Check1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem5_Check2 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem5_Check3 = New System.Windows.Forms.ToolStripMenuItem
        Me.ContextMenuStrip7 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem7_Check1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem7_Check2 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem7_Check3 = New System.Windows.Forms.ToolStripMenuItem
        Me.ContextMenuStrip8 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem8_Check1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem8_Check2 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem8_Check3 = New System.Windows.Forms.ToolStripMenuItem
        Me.ContextMenuStrip9 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem9_Check1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem9_Check2 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem9_Check3 = New System.Windows.Forms.ToolStripMenuItem
        Me.ContextMenuStrip10 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem9 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem10_Check1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem10_Check2 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem10_Check3 = New System.Windows.Forms.ToolStripMenuItem
        Me.ContextMenuStrip11 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem10 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem11_Check1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem11_Check2 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem11_Check3 = New System.Windows.Forms.ToolStripMenuItem
        Me.ContextMenuStrip12 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem11 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem12_Check1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem12_Check2 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem12_Check3 = New System.Windows.Forms.ToolStripMenuItem
        Me.ContextMenuStrip13 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem12 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem13_Check1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem13_Check2 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem13_Check3 = New System.Windows.Forms.ToolStripMenuItem
        Me.ContextMenuStrip14 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem13 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem14_Check1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem14_Check2 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem14_Check3 = New System.Windows.Forms.ToolStripMenuItem
        Me.ContextMenuStrip15 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem14 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem15_Check1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem15_Check2 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem15_Check3 = New System.Windows.Forms.ToolStripMenuItem
        Me.ContextMenuStrip16 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem15 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator16 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem16_Check1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem16_Check2 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem16_Check3 = New System.Windows.Forms.ToolStripMenuItem
        Me.ContextMenuStrip17 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem16 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator17 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem17_Check1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem17_Check2 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem17_Check3 = New System.Windows.Forms.ToolStripMenuItem
        Me.ContextMenuStrip18 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem17 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator18 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem18_Check1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem18_Check2 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem18_Check3 = New System.Windows.Forms.ToolStripMenuItem
        Me.ContextMenuStrip19 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem18 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator19 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem19_Check1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem19_Check2 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem19_Check3 = New System.Windows.Forms.ToolStripMenuItem
        Me.ContextMenuStrip20 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem19 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator20 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem20_Check1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem20_Check2 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem20_Check3 = New System.Windows.Forms.ToolStripMenuItem
        Me.ContextMenuStrip21 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem20 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator21 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem21_Check1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem21_Check2 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem21_Check3 = New System.Windows.Forms.ToolStripMenuItem
        Me.ContextMenuStrip22 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem21 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator22 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem22_Check1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem22_Check2 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem22_Check3 = New System.Windows.Forms.ToolStripMenuItem
        Me.ContextMenuStrip23 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem22 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator23 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem23_Check1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem23_Check2 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem23_Check3 = New System.Windows.Forms.ToolStripMenuItem
        Me.ContextMenuStrip24 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem23 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator24 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem24_Check1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem24_Check2 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem24_Check3 = New System.Windows.Forms.ToolStripMenuItem
        Me.ContextMenuStrip25 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem24 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator25 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem25_Check1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem25_Check2 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem25_Check3 = New System.Windows.Forms.ToolStripMenuItem
        Me.ContextMenuStrip26 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem25 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator26 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem26_Check1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem26_Check2 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem26_Check3 = New System.Windows.Forms.ToolStripMenuItem
        Me.ContextMenuStrip27 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem26 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator27 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem27_Check1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem27_Check2 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem27_Check3 = New System.Windows.Forms.ToolStripMenuItem
        Me.ContextMenuStrip28 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem27 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator28 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem28_Check1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem28_Check2 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem28_Check3 = New System.Windows.Forms.ToolStripMenuItem
        Me.ContextMenuStrip29 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem28 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator29 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem29_Check1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem29_Check2 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem29_Check3 = New System.Windows.Forms.ToolStripMenuItem
        Me.ContextMenuStrip30 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem29 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator30 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem30_Check1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem30_Check2 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem30_Check3 = New System.Windows.Forms.ToolStripMenuItem
        Me.Timer再接続 = New System.Windows.Forms.Timer(Me.components)
        Me.Image2 = New System.Windows.Forms.PictureBox
        Me.ProgressBar = New System.Windows.Forms.ProgressBar
        Me.LabelMes = New System.Windows.Forms.Label
        Me.Buttonグラフ = New System.Windows.Forms.Button
        Me.ContextMenuStrip6 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem6_Check1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem6_Check2 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem6_Check3 = New System.Windows.Forms.ToolStripMenuItem
        Me.TimerClose = New System.Windows.Forms.Timer(Me.components)
        Me.Cmd表示項目 = New System.Windows.Forms.Button
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.TimerRcv = New System.Windows.Forms.Timer(Me.components)
        Me.TimerTimeOut = New System.Windows.Forms.Timer(Me.components)
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip
        Me.ファイル = New System.Windows.Forms.ToolStripMenuItem
        Me.終了 = New System.Windows.Forms.ToolStripMenuItem
        Me.ヘルプ = New System.Windows.Forms.ToolStripMenuItem
        Me.セットアップガイドToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.取扱説明書 = New System.Windows.Forms.ToolStripMenuItem
        Me.バージョン情報 = New System.Windows.Forms.ToolStripMenuItem
        Me.TimerResend = New System.Windows.Forms.Timer(Me.components)
        Me.cmd品種設定 = New System.Windows.Forms.Button
        Me.ContextMenuStrip1.SuspendLayout()
        Me.ContextMenuStrip2.SuspendLayout()
        Me.ContextMenuStrip3.SuspendLayout()
        Me.ContextMenuStrip4.SuspendLayout()
        Me.ContextMenuStrip5.SuspendLayout()
        Me.ContextMenuStrip7.SuspendLayout()
        Me.ContextMenuStrip8.SuspendLayout()
        Me.ContextMenuStrip9.SuspendLayout()
        Me.ContextMenuStrip10.SuspendLayout()
        Me.ContextMenuStrip11.SuspendLayout()
        Me.ContextMenuStrip12.SuspendLayout()
        Me.ContextMenuStrip13.SuspendLayout()
        Me.ContextMenuStrip14.SuspendLayout()
        Me.ContextMenuStrip15.SuspendLayout()
        Me.ContextMenuStrip16.SuspendLayout()
        Me.ContextMenuStrip17.SuspendLayout()
        Me.ContextMenuStrip18.SuspendLayout()
        Me.ContextMenuStrip19.SuspendLayout()
        Me.ContextMenuStrip20.SuspendLayout()
        Me.ContextMenuStrip21.SuspendLayout()
        Me.ContextMenuStrip22.SuspendLayout()
        Me.ContextMenuStrip23.SuspendLayout()
        Me.ContextMenuStrip24.SuspendLayout()
        Me.ContextMenuStrip25.SuspendLayout()
        Me.ContextMenuStrip26.SuspendLayout()
        Me.ContextMenuStrip27.SuspendLayout()
        Me.ContextMenuStrip28.SuspendLayout()
        Me.ContextMenuStrip29.SuspendLayout()
        Me.ContextMenuStrip30.SuspendLayout()
        CType(Me.Image2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip6.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MainMenu1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Cmd通信設定
        '
        Me.Cmd通信設定.BackColor = System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(222, Byte), Integer), CType(CType(231, Byte), Integer))
        Me.Cmd通信設定.Cursor = System.Windows.Forms.Cursors.Default
        Me.Cmd通信設定.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Cmd通信設定.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Cmd通信設定.Location = New System.Drawing.Point(23, 500)
        Me.Cmd通信設定.Name = "Cmd通信設定"
        Me.Cmd通信設定.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Cmd通信設定.Size = New System.Drawing.Size(121, 43)
        Me.Cmd通信設定.TabIndex = 5
        Me.Cmd通信設定.Text = "通信設定"
        Me.Cmd通信設定.UseVisualStyleBackColor = False
        '
        'CmdCSV書出
        '
        Me.CmdCSV書出.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(234, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.CmdCSV書出.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdCSV書出.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CmdCSV書出.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdCSV書出.Location = New System.Drawing.Point(23, 320)
        Me.CmdCSV書出.Name = "CmdCSV書出"
        Me.CmdCSV書出.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdCSV書出.Size = New System.Drawing.Size(121, 43)
        Me.CmdCSV書出.TabIndex = 2
        Me.CmdCSV書出.Text = "CSV書出"
        Me.CmdCSV書出.UseVisualStyleBackColor = False
        '
        'Cmd終了
        '
        Me.Cmd終了.BackColor = System.Drawing.Color.FromArgb(CType(CType(8, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.Cmd終了.Cursor = System.Windows.Forms.Cursors.Default
        Me.Cmd終了.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Cmd終了.ForeColor = System.Drawing.Color.White
        Me.Cmd終了.Location = New System.Drawing.Point(23, 649)
        Me.Cmd終了.Name = "Cmd終了"
        Me.Cmd終了.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Cmd終了.Size = New System.Drawing.Size(121, 43)
        Me.Cmd終了.TabIndex = 6
        Me.Cmd終了.Text = "終　　了"
        Me.Cmd終了.UseVisualStyleBackColor = False
        '
        'Cmd設定
        '
        Me.Cmd設定.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(234, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.Cmd設定.Cursor = System.Windows.Forms.Cursors.Default
        Me.Cmd設定.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Cmd設定.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Cmd設定.Location = New System.Drawing.Point(23, 200)
        Me.Cmd設定.Name = "Cmd設定"
        Me.Cmd設定.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Cmd設定.Size = New System.Drawing.Size(121, 43)
        Me.Cmd設定.TabIndex = 0
        Me.Cmd設定.Text = "設　　定"
        Me.Cmd設定.UseVisualStyleBackColor = False
        '
        '詳細
        '
        Me.詳細.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.詳細.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(234, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.詳細.Cursor = System.Windows.Forms.Cursors.Default
        Me.詳細.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.詳細.ForeColor = System.Drawing.SystemColors.ControlText
        Me.詳細.Location = New System.Drawing.Point(855, 649)
        Me.詳細.Name = "詳細"
        Me.詳細.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.詳細.Size = New System.Drawing.Size(133, 43)
        Me.詳細.TabIndex = 7
        Me.詳細.Text = "詳　　細"
        Me.詳細.UseVisualStyleBackColor = False
        '
        'Timer問い合わせ
        '
        Me.Timer問い合わせ.Interval = 5000
        '
        '重量Label30
        '
        Me.重量Label30.BackColor = System.Drawing.Color.White
        Me.重量Label30.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.重量Label30.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.重量Label30.ForeColor = System.Drawing.Color.Black
        Me.重量Label30.Location = New System.Drawing.Point(815, 539)
        Me.重量Label30.Name = "重量Label30"
        Me.重量Label30.Size = New System.Drawing.Size(131, 23)
        Me.重量Label30.TabIndex = 216
        Me.重量Label30.Text = "352 g"
        Me.重量Label30.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        '重量Label29
        '
        Me.重量Label29.BackColor = System.Drawing.Color.White
        Me.重量Label29.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.重量Label29.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.重量Label29.ForeColor = System.Drawing.Color.Black
        Me.重量Label29.Location = New System.Drawing.Point(678, 539)
        Me.重量Label29.Name = "重量Label29"
        Me.重量Label29.Size = New System.Drawing.Size(131, 23)
        Me.重量Label29.TabIndex = 215
        Me.重量Label29.Text = "352 g"
        Me.重量Label29.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        '重量Label28
        '
        Me.重量Label28.BackColor = System.Drawing.Color.White
        Me.重量Label28.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.重量Label28.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.重量Label28.ForeColor = System.Drawing.Color.Black
        Me.重量Label28.Location = New System.Drawing.Point(541, 539)
        Me.重量Label28.Name = "重量Label28"
        Me.重量Label28.Size = New System.Drawing.Size(131, 23)
        Me.重量Label28.TabIndex = 214
        Me.重量Label28.Text = "352 g"
        Me.重量Label28.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        '重量Label27
        '
        Me.重量Label27.BackColor = System.Drawing.Color.White
        Me.重量Label27.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.重量Label27.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.重量Label27.ForeColor = System.Drawing.Color.Black
        Me.重量Label27.Location = New System.Drawing.Point(404, 539)
        Me.重量Label27.Name = "重量Label27"
        Me.重量Label27.Size = New System.Drawing.Size(131, 23)
        Me.重量Label27.TabIndex = 213
        Me.重量Label27.Text = "352 g"
        Me.重量Label27.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        '重量Label26
        '
        Me.重量Label26.BackColor = System.Drawing.Color.White
        Me.重量Label26.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.重量Label26.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.重量Label26.ForeColor = System.Drawing.Color.Black
        Me.重量Label26.Location = New System.Drawing.Point(267, 539)
        Me.重量Label26.Name = "重量Label26"
        Me.重量Label26.Size = New System.Drawing.Size(131, 23)
        Me.重量Label26.TabIndex = 212
        Me.重量Label26.Text = "352 g"
        Me.重量Label26.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        '名称Label30
        '
        Me.名称Label30.BackColor = System.Drawing.Color.Blue
        Me.名称Label30.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.名称Label30.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.名称Label30.ForeColor = System.Drawing.Color.White
        Me.名称Label30.Location = New System.Drawing.Point(815, 508)
        Me.名称Label30.Name = "名称Label30"
        Me.名称Label30.Size = New System.Drawing.Size(131, 31)
        Me.名称Label30.TabIndex = 211
        Me.名称Label30.Text = "はかり０１"
        Me.名称Label30.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '名称Label29
        '
        Me.名称Label29.BackColor = System.Drawing.Color.Blue
        Me.名称Label29.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.名称Label29.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.名称Label29.ForeColor = System.Drawing.Color.White
        Me.名称Label29.Location = New System.Drawing.Point(678, 508)
        Me.名称Label29.Name = "名称Label29"
        Me.名称Label29.Size = New System.Drawing.Size(131, 31)
        Me.名称Label29.TabIndex = 210
        Me.名称Label29.Text = "はかり０１"
        Me.名称Label29.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '名称Label28
        '
        Me.名称Label28.BackColor = System.Drawing.Color.Blue
        Me.名称Label28.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.名称Label28.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.名称Label28.ForeColor = System.Drawing.Color.White
        Me.名称Label28.Location = New System.Drawing.Point(541, 508)
        Me.名称Label28.Name = "名称Label28"
        Me.名称Label28.Size = New System.Drawing.Size(131, 31)
        Me.名称Label28.TabIndex = 209
        Me.名称Label28.Text = "はかり０１"
        Me.名称Label28.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '名称Label27
        '
        Me.名称Label27.BackColor = System.Drawing.Color.Blue
        Me.名称Label27.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.名称Label27.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.名称Label27.ForeColor = System.Drawing.Color.White
        Me.名称Label27.Location = New System.Drawing.Point(404, 508)
        Me.名称Label27.Name = "名称Label27"
        Me.名称Label27.Size = New System.Drawing.Size(131, 31)
        Me.名称Label27.TabIndex = 208
        Me.名称Label27.Text = "はかり０１"
        Me.名称Label27.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '名称Label26
        '
        Me.名称Label26.BackColor = System.Drawing.Color.Blue
        Me.名称Label26.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.名称Label26.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.名称Label26.ForeColor = System.Drawing.Color.White
        Me.名称Label26.Location = New System.Drawing.Point(267, 508)
        Me.名称Label26.Name = "名称Label26"
        Me.名称Label26.Size = New System.Drawing.Size(131, 31)
        Me.名称Label26.TabIndex = 207
        Me.名称Label26.Text = "はかり０１"
        Me.名称Label26.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '重量Label25
        '
        Me.重量Label25.BackColor = System.Drawing.Color.White
        Me.重量Label25.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.重量Label25.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.重量Label25.ForeColor = System.Drawing.Color.Black
        Me.重量Label25.Location = New System.Drawing.Point(815, 460)
        Me.重量Label25.Name = "重量Label25"
        Me.重量Label25.Size = New System.Drawing.Size(131, 23)
        Me.重量Label25.TabIndex = 206
        Me.重量Label25.Text = "352 g"
        Me.重量Label25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        '重量Label24
        '
        Me.重量Label24.BackColor = System.Drawing.Color.White
        Me.重量Label24.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.重量Label24.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.重量Label24.ForeColor = System.Drawing.Color.Black
        Me.重量Label24.Location = New System.Drawing.Point(678, 460)
        Me.重量Label24.Name = "重量Label24"
        Me.重量Label24.Size = New System.Drawing.Size(131, 23)
        Me.重量Label24.TabIndex = 205
        Me.重量Label24.Text = "352 g"
        Me.重量Label24.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        '重量Label23
        '
        Me.重量Label23.BackColor = System.Drawing.Color.White
        Me.重量Label23.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.重量Label23.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.重量Label23.ForeColor = System.Drawing.Color.Black
        Me.重量Label23.Location = New System.Drawing.Point(541, 460)
        Me.重量Label23.Name = "重量Label23"
        Me.重量Label23.Size = New System.Drawing.Size(131, 23)
        Me.重量Label23.TabIndex = 204
        Me.重量Label23.Text = "352 g"
        Me.重量Label23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        '重量Label22
        '
        Me.重量Label22.BackColor = System.Drawing.Color.White
        Me.重量Label22.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.重量Label22.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.重量Label22.ForeColor = System.Drawing.Color.Black
        Me.重量Label22.Location = New System.Drawing.Point(404, 460)
        Me.重量Label22.Name = "重量Label22"
        Me.重量Label22.Size = New System.Drawing.Size(131, 23)
        Me.重量Label22.TabIndex = 203
        Me.重量Label22.Text = "352 g"
        Me.重量Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        '重量Label21
        '
        Me.重量Label21.BackColor = System.Drawing.Color.White
        Me.重量Label21.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.重量Label21.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.重量Label21.ForeColor = System.Drawing.Color.Black
        Me.重量Label21.Location = New System.Drawing.Point(267, 460)
        Me.重量Label21.Name = "重量Label21"
        Me.重量Label21.Size = New System.Drawing.Size(131, 23)
        Me.重量Label21.TabIndex = 202
        Me.重量Label21.Text = "352 g"
        Me.重量Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        '名称Label25
        '
        Me.名称Label25.BackColor = System.Drawing.Color.Blue
        Me.名称Label25.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.名称Label25.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.名称Label25.ForeColor = System.Drawing.Color.White
        Me.名称Label25.Location = New System.Drawing.Point(815, 429)
        Me.名称Label25.Name = "名称Label25"
        Me.名称Label25.Size = New System.Drawing.Size(131, 31)
        Me.名称Label25.TabIndex = 201
        Me.名称Label25.Text = "はかり０１"
        Me.名称Label25.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '名称Label24
        '
        Me.名称Label24.BackColor = System.Drawing.Color.Blue
        Me.名称Label24.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.名称Label24.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.名称Label24.ForeColor = System.Drawing.Color.White
        Me.名称Label24.Location = New System.Drawing.Point(678, 429)
        Me.名称Label24.Name = "名称Label24"
        Me.名称Label24.Size = New System.Drawing.Size(131, 31)
        Me.名称Label24.TabIndex = 200
        Me.名称Label24.Text = "はかり０１"
        Me.名称Label24.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '名称Label23
        '
        Me.名称Label23.BackColor = System.Drawing.Color.Blue
        Me.名称Label23.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.名称Label23.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.名称Label23.ForeColor = System.Drawing.Color.White
        Me.名称Label23.Location = New System.Drawing.Point(541, 429)
        Me.名称Label23.Name = "名称Label23"
        Me.名称Label23.Size = New System.Drawing.Size(131, 31)
        Me.名称Label23.TabIndex = 199
        Me.名称Label23.Text = "はかり０１"
        Me.名称Label23.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '名称Label22
        '
        Me.名称Label22.BackColor = System.Drawing.Color.Blue
        Me.名称Label22.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.名称Label22.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.名称Label22.ForeColor = System.Drawing.Color.White
        Me.名称Label22.Location = New System.Drawing.Point(404, 429)
        Me.名称Label22.Name = "名称Label22"
        Me.名称Label22.Size = New System.Drawing.Size(131, 31)
        Me.名称Label22.TabIndex = 198
        Me.名称Label22.Text = "はかり０１"
        Me.名称Label22.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '名称Label21
        '
        Me.名称Label21.BackColor = System.Drawing.Color.Blue
        Me.名称Label21.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.名称Label21.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.名称Label21.ForeColor = System.Drawing.Color.White
        Me.名称Label21.Location = New System.Drawing.Point(267, 429)
        Me.名称Label21.Name = "名称Label21"
        Me.名称Label21.Size = New System.Drawing.Size(131, 31)
        Me.名称Label21.TabIndex = 197
        Me.名称Label21.Text = "はかり０１"
        Me.名称Label21.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '重量Label20
        '
        Me.重量Label20.BackColor = System.Drawing.Color.White
        Me.重量Label20.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.重量Label20.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.重量Label20.ForeColor = System.Drawing.Color.Black
        Me.重量Label20.Location = New System.Drawing.Point(815, 382)
        Me.重量Label20.Name = "重量Label20"
        Me.重量Label20.Size = New System.Drawing.Size(131, 23)
        Me.重量Label20.TabIndex = 196
        Me.重量Label20.Text = "352 g"
        Me.重量Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        '重量Label19
        '
        Me.重量Label19.BackColor = System.Drawing.Color.White
        Me.重量Label19.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.重量Label19.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.重量Label19.ForeColor = System.Drawing.Color.Black
        Me.重量Label19.Location = New System.Drawing.Point(678, 382)
        Me.重量Label19.Name = "重量Label19"
        Me.重量Label19.Size = New System.Drawing.Size(131, 23)
        Me.重量Label19.TabIndex = 195
        Me.重量Label19.Text = "352 g"
        Me.重量Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        '重量Label18
        '
        Me.重量Label18.BackColor = System.Drawing.Color.White
        Me.重量Label18.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.重量Label18.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.重量Label18.ForeColor = System.Drawing.Color.Black
        Me.重量Label18.Location = New System.Drawing.Point(541, 382)
        Me.重量Label18.Name = "重量Label18"
        Me.重量Label18.Size = New System.Drawing.Size(131, 23)
        Me.重量Label18.TabIndex = 194
        Me.重量Label18.Text = "352 g"
        Me.重量Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        '重量Label17
        '
        Me.重量Label17.BackColor = System.Drawing.Color.White
        Me.重量Label17.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.重量Label17.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.重量Label17.ForeColor = System.Drawing.Color.Black
        Me.重量Label17.Location = New System.Drawing.Point(404, 382)
        Me.重量Label17.Name = "重量Label17"
        Me.重量Label17.Size = New System.Drawing.Size(131, 23)
        Me.重量Label17.TabIndex = 193
        Me.重量Label17.Text = "352 g"
        Me.重量Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        '重量Label16
        '
        Me.重量Label16.BackColor = System.Drawing.Color.White
        Me.重量Label16.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.重量Label16.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.重量Label16.ForeColor = System.Drawing.Color.Black
        Me.重量Label16.Location = New System.Drawing.Point(267, 382)
        Me.重量Label16.Name = "重量Label16"
        Me.重量Label16.Size = New System.Drawing.Size(131, 23)
        Me.重量Label16.TabIndex = 192
        Me.重量Label16.Text = "352 g"
        Me.重量Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        '名称Label20
        '
        Me.名称Label20.BackColor = System.Drawing.Color.Blue
        Me.名称Label20.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.名称Label20.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.名称Label20.ForeColor = System.Drawing.Color.White
        Me.名称Label20.Location = New System.Drawing.Point(815, 353)
        Me.名称Label20.Name = "名称Label20"
        Me.名称Label20.Size = New System.Drawing.Size(131, 29)
        Me.名称Label20.TabIndex = 191
        Me.名称Label20.Text = "はかり０１"
        Me.名称Label20.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '名称Label19
        '
        Me.名称Label19.BackColor = System.Drawing.Color.Blue
        Me.名称Label19.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.名称Label19.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.名称Label19.ForeColor = System.Drawing.Color.White
        Me.名称Label19.Location = New System.Drawing.Point(678, 353)
        Me.名称Label19.Name = "名称Label19"
        Me.名称Label19.Size = New System.Drawing.Size(131, 29)
        Me.名称Label19.TabIndex = 190
        Me.名称Label19.Text = "はかり０１"
        Me.名称Label19.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '名称Label18
        '
        Me.名称Label18.BackColor = System.Drawing.Color.Blue
        Me.名称Label18.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.名称Label18.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.名称Label18.ForeColor = System.Drawing.Color.White
        Me.名称Label18.Location = New System.Drawing.Point(541, 353)
        Me.名称Label18.Name = "名称Label18"
        Me.名称Label18.Size = New System.Drawing.Size(131, 29)
        Me.名称Label18.TabIndex = 189
        Me.名称Label18.Text = "はかり０１"
        Me.名称Label18.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '名称Label17
        '
        Me.名称Label17.BackColor = System.Drawing.Color.Blue
        Me.名称Label17.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.名称Label17.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.名称Label17.ForeColor = System.Drawing.Color.White
        Me.名称Label17.Location = New System.Drawing.Point(404, 353)
        Me.名称Label17.Name = "名称Label17"
        Me.名称Label17.Size = New System.Drawing.Size(131, 29)
        Me.名称Label17.TabIndex = 188
        Me.名称Label17.Text = "はかり０１"
        Me.名称Label17.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '名称Label16
        '
        Me.名称Label16.BackColor = System.Drawing.Color.Blue
        Me.名称Label16.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.名称Label16.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.名称Label16.ForeColor = System.Drawing.Color.White
        Me.名称Label16.Location = New System.Drawing.Point(267, 353)
        Me.名称Label16.Name = "名称Label16"
        Me.名称Label16.Size = New System.Drawing.Size(131, 29)
        Me.名称Label16.TabIndex = 187
        Me.名称Label16.Text = "はかり０１"
        Me.名称Label16.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '重量Label15
        '
        Me.重量Label15.BackColor = System.Drawing.Color.White
        Me.重量Label15.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.重量Label15.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.重量Label15.ForeColor = System.Drawing.Color.Black
        Me.重量Label15.Location = New System.Drawing.Point(815, 306)
        Me.重量Label15.Name = "重量Label15"
        Me.重量Label15.Size = New System.Drawing.Size(131, 23)
        Me.重量Label15.TabIndex = 186
        Me.重量Label15.Text = "352 g"
        Me.重量Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        '重量Label14
        '
        Me.重量Label14.BackColor = System.Drawing.Color.White
        Me.重量Label14.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.重量Label14.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.重量Label14.ForeColor = System.Drawing.Color.Black
        Me.重量Label14.Location = New System.Drawing.Point(678, 306)
        Me.重量Label14.Name = "重量Label14"
        Me.重量Label14.Size = New System.Drawing.Size(131, 23)
        Me.重量Label14.TabIndex = 185
        Me.重量Label14.Text = "352 g"
        Me.重量Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        '重量Label13
        '
        Me.重量Label13.BackColor = System.Drawing.Color.White
        Me.重量Label13.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.重量Label13.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.重量Label13.ForeColor = System.Drawing.Color.Black
        Me.重量Label13.Location = New System.Drawing.Point(541, 306)
        Me.重量Label13.Name = "重量Label13"
        Me.重量Label13.Size = New System.Drawing.Size(131, 23)
        Me.重量Label13.TabIndex = 184
        Me.重量Label13.Text = "352 g"
        Me.重量Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        '重量Label12
        '
        Me.重量Label12.BackColor = System.Drawing.Color.White
        Me.重量Label12.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.重量Label12.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.重量Label12.ForeColor = System.Drawing.Color.Black
        Me.重量Label12.Location = New System.Drawing.Point(404, 306)
        Me.重量Label12.Name = "重量Label12"
        Me.重量Label12.Size = New System.Drawing.Size(131, 23)
        Me.重量Label12.TabIndex = 183
        Me.重量Label12.Text = "352 g"
        Me.重量Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        '重量Label11
        '
        Me.重量Label11.BackColor = System.Drawing.Color.White
        Me.重量Label11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.重量Label11.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.重量Label11.ForeColor = System.Drawing.Color.Black
        Me.重量Label11.Location = New System.Drawing.Point(267, 306)
        Me.重量Label11.Name = "重量Label11"
        Me.重量Label11.Size = New System.Drawing.Size(131, 23)
        Me.重量Label11.TabIndex = 182
        Me.重量Label11.Text = "352 g"
        Me.重量Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        '名称Label15
        '
        Me.名称Label15.BackColor = System.Drawing.Color.Blue
        Me.名称Label15.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.名称Label15.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.名称Label15.ForeColor = System.Drawing.Color.White
        Me.名称Label15.Location = New System.Drawing.Point(815, 275)
        Me.名称Label15.Name = "名称Label15"
        Me.名称Label15.Size = New System.Drawing.Size(131, 31)
        Me.名称Label15.TabIndex = 181
        Me.名称Label15.Text = "はかり０１"
        Me.名称Label15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '名称Label14
        '
        Me.名称Label14.BackColor = System.Drawing.Color.Blue
        Me.名称Label14.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.名称Label14.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.名称Label14.ForeColor = System.Drawing.Color.White
        Me.名称Label14.Location = New System.Drawing.Point(678, 275)
        Me.名称Label14.Name = "名称Label14"
        Me.名称Label14.Size = New System.Drawing.Size(131, 31)
        Me.名称Label14.TabIndex = 180
        Me.名称Label14.Text = "はかり０１"
        Me.名称Label14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '名称Label13
        '
        Me.名称Label13.BackColor = System.Drawing.Color.Blue
        Me.名称Label13.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.名称Label13.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.名称Label13.ForeColor = System.Drawing.Color.White
        Me.名称Label13.Location = New System.Drawing.Point(541, 275)
        Me.名称Label13.Name = "名称Label13"
        Me.名称Label13.Size = New System.Drawing.Size(131, 31)
        Me.名称Label13.TabIndex = 179
        Me.名称Label13.Text = "はかり０１"
        Me.名称Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '名称Label12
        '
        Me.名称Label12.BackColor = System.Drawing.Color.Blue
        Me.名称Label12.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.名称Label12.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.名称Label12.ForeColor = System.Drawing.Color.White
        Me.名称Label12.Location = New System.Drawing.Point(404, 275)
        Me.名称Label12.Name = "名称Label12"
        Me.名称Label12.Size = New System.Drawing.Size(131, 31)
        Me.名称Label12.TabIndex = 178
        Me.名称Label12.Text = "はかり０１"
        Me.名称Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '名称Label11
        '
        Me.名称Label11.BackColor = System.Drawing.Color.Blue
        Me.名称Label11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.名称Label11.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.名称Label11.ForeColor = System.Drawing.Color.White
        Me.名称Label11.Location = New System.Drawing.Point(267, 275)
        Me.名称Label11.Name = "名称Label11"
        Me.名称Label11.Size = New System.Drawing.Size(131, 31)
        Me.名称Label11.TabIndex = 177
        Me.名称Label11.Text = "はかり０１"
        Me.名称Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '重量Label10
        '
        Me.重量Label10.BackColor = System.Drawing.Color.White
        Me.重量Label10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.重量Label10.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.重量Label10.ForeColor = System.Drawing.Color.Black
        Me.重量Label10.Location = New System.Drawing.Point(815, 229)
        Me.重量Label10.Name = "重量Label10"
        Me.重量Label10.Size = New System.Drawing.Size(131, 23)
        Me.重量Label10.TabIndex = 176
        Me.重量Label10.Text = "352 g"
        Me.重量Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        '重量Label9
        '
        Me.重量Label9.BackColor = System.Drawing.Color.White
        Me.重量Label9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.重量Label9.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.重量Label9.ForeColor = System.Drawing.Color.Black
        Me.重量Label9.Location = New System.Drawing.Point(678, 229)
        Me.重量Label9.Name = "重量Label9"
        Me.重量Label9.Size = New System.Drawing.Size(131, 23)
        Me.重量Label9.TabIndex = 175
        Me.重量Label9.Text = "352 g"
        Me.重量Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        '重量Label8
        '
        Me.重量Label8.BackColor = System.Drawing.Color.White
        Me.重量Label8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.重量Label8.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.重量Label8.ForeColor = System.Drawing.Color.Black
        Me.重量Label8.Location = New System.Drawing.Point(541, 229)
        Me.重量Label8.Name = "重量Label8"
        Me.重量Label8.Size = New System.Drawing.Size(131, 23)
        Me.重量Label8.TabIndex = 174
        Me.重量Label8.Text = "352 g"
        Me.重量Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        '重量Label7
        '
        Me.重量Label7.BackColor = System.Drawing.Color.White
        Me.重量Label7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.重量Label7.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.重量Label7.ForeColor = System.Drawing.Color.Black
        Me.重量Label7.Location = New System.Drawing.Point(404, 229)
        Me.重量Label7.Name = "重量Label7"
        Me.重量Label7.Size = New System.Drawing.Size(131, 23)
        Me.重量Label7.TabIndex = 173
        Me.重量Label7.Text = "352 g"
        Me.重量Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        '重量Label6
        '
        Me.重量Label6.BackColor = System.Drawing.Color.White
        Me.重量Label6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.重量Label6.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.重量Label6.ForeColor = System.Drawing.Color.Black
        Me.重量Label6.Location = New System.Drawing.Point(267, 229)
        Me.重量Label6.Name = "重量Label6"
        Me.重量Label6.Size = New System.Drawing.Size(131, 23)
        Me.重量Label6.TabIndex = 172
        Me.重量Label6.Text = "352 g"
        Me.重量Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        '名称Label10
        '
        Me.名称Label10.BackColor = System.Drawing.Color.Blue
        Me.名称Label10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.名称Label10.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.名称Label10.ForeColor = System.Drawing.Color.White
        Me.名称Label10.Location = New System.Drawing.Point(815, 198)
        Me.名称Label10.Name = "名称Label10"
        Me.名称Label10.Size = New System.Drawing.Size(131, 31)
        Me.名称Label10.TabIndex = 171
        Me.名称Label10.Text = "はかり０１"
        Me.名称Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '名称Label9
        '
        Me.名称Label9.BackColor = System.Drawing.Color.Blue
        Me.名称Label9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.名称Label9.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.名称Label9.ForeColor = System.Drawing.Color.White
        Me.名称Label9.Location = New System.Drawing.Point(678, 198)
        Me.名称Label9.Name = "名称Label9"
        Me.名称Label9.Size = New System.Drawing.Size(131, 31)
        Me.名称Label9.TabIndex = 170
        Me.名称Label9.Text = "はかり０１"
        Me.名称Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '名称Label8
        '
        Me.名称Label8.BackColor = System.Drawing.Color.Blue
        Me.名称Label8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.名称Label8.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.名称Label8.ForeColor = System.Drawing.Color.White
        Me.名称Label8.Location = New System.Drawing.Point(541, 198)
        Me.名称Label8.Name = "名称Label8"
        Me.名称Label8.Size = New System.Drawing.Size(131, 31)
        Me.名称Label8.TabIndex = 169
        Me.名称Label8.Text = "はかり０１"
        Me.名称Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '名称Label7
        '
        Me.名称Label7.BackColor = System.Drawing.Color.Blue
        Me.名称Label7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.名称Label7.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.名称Label7.ForeColor = System.Drawing.Color.White
        Me.名称Label7.Location = New System.Drawing.Point(404, 198)
        Me.名称Label7.Name = "名称Label7"
        Me.名称Label7.Size = New System.Drawing.Size(131, 31)
        Me.名称Label7.TabIndex = 168
        Me.名称Label7.Text = "はかり０１"
        Me.名称Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '名称Label6
        '
        Me.名称Label6.BackColor = System.Drawing.Color.Blue
        Me.名称Label6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.名称Label6.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.名称Label6.ForeColor = System.Drawing.Color.White
        Me.名称Label6.Location = New System.Drawing.Point(267, 198)
        Me.名称Label6.Name = "名称Label6"
        Me.名称Label6.Size = New System.Drawing.Size(131, 31)
        Me.名称Label6.TabIndex = 167
        Me.名称Label6.Text = "はかり０１"
        Me.名称Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '重量Label5
        '
        Me.重量Label5.BackColor = System.Drawing.Color.White
        Me.重量Label5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.重量Label5.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.重量Label5.ForeColor = System.Drawing.Color.Black
        Me.重量Label5.Location = New System.Drawing.Point(815, 150)
        Me.重量Label5.Name = "重量Label5"
        Me.重量Label5.Size = New System.Drawing.Size(131, 23)
        Me.重量Label5.TabIndex = 166
        Me.重量Label5.Text = "352 g"
        Me.重量Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        '重量Label4
        '
        Me.重量Label4.BackColor = System.Drawing.Color.White
        Me.重量Label4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.重量Label4.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.重量Label4.ForeColor = System.Drawing.Color.Black
        Me.重量Label4.Location = New System.Drawing.Point(678, 150)
        Me.重量Label4.Name = "重量Label4"
        Me.重量Label4.Size = New System.Drawing.Size(131, 23)
        Me.重量Label4.TabIndex = 165
        Me.重量Label4.Text = "352 g"
        Me.重量Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        '重量Label3
        '
        Me.重量Label3.BackColor = System.Drawing.Color.White
        Me.重量Label3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.重量Label3.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.重量Label3.ForeColor = System.Drawing.Color.Black
        Me.重量Label3.Location = New System.Drawing.Point(541, 150)
        Me.重量Label3.Name = "重量Label3"
        Me.重量Label3.Size = New System.Drawing.Size(131, 23)
        Me.重量Label3.TabIndex = 164
        Me.重量Label3.Text = "352 g"
        Me.重量Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        '重量Label2
        '
        Me.重量Label2.BackColor = System.Drawing.Color.White
        Me.重量Label2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.重量Label2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.重量Label2.ForeColor = System.Drawing.Color.Black
        Me.重量Label2.Location = New System.Drawing.Point(404, 150)
        Me.重量Label2.Name = "重量Label2"
        Me.重量Label2.Size = New System.Drawing.Size(131, 23)
        Me.重量Label2.TabIndex = 163
        Me.重量Label2.Text = "352 g"
        Me.重量Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        '重量Label1
        '
        Me.重量Label1.BackColor = System.Drawing.Color.White
        Me.重量Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.重量Label1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.重量Label1.ForeColor = System.Drawing.Color.Black
        Me.重量Label1.Location = New System.Drawing.Point(267, 150)
        Me.重量Label1.Name = "重量Label1"
        Me.重量Label1.Size = New System.Drawing.Size(131, 23)
        Me.重量Label1.TabIndex = 162
        Me.重量Label1.Text = "352 g"
        Me.重量Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        '名称Label5
        '
        Me.名称Label5.BackColor = System.Drawing.Color.Blue
        Me.名称Label5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.名称Label5.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.名称Label5.ForeColor = System.Drawing.Color.White
        Me.名称Label5.Location = New System.Drawing.Point(815, 119)
        Me.名称Label5.Name = "名称Label5"
        Me.名称Label5.Size = New System.Drawing.Size(131, 31)
        Me.名称Label5.TabIndex = 161
        Me.名称Label5.Text = "はかり０１"
        Me.名称Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '名称Label4
        '
        Me.名称Label4.BackColor = System.Drawing.Color.Blue
        Me.名称Label4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.名称Label4.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.名称Label4.ForeColor = System.Drawing.Color.White
        Me.名称Label4.Location = New System.Drawing.Point(678, 119)
        Me.名称Label4.Name = "名称Label4"
        Me.名称Label4.Size = New System.Drawing.Size(131, 31)
        Me.名称Label4.TabIndex = 160
        Me.名称Label4.Text = "はかり０１"
        Me.名称Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '名称Label3
        '
        Me.名称Label3.BackColor = System.Drawing.Color.Blue
        Me.名称Label3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.名称Label3.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.名称Label3.ForeColor = System.Drawing.Color.White
        Me.名称Label3.Location = New System.Drawing.Point(541, 119)
        Me.名称Label3.Name = "名称Label3"
        Me.名称Label3.Size = New System.Drawing.Size(131, 31)
        Me.名称Label3.TabIndex = 159
        Me.名称Label3.Text = "はかり０１"
        Me.名称Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '名称Label2
        '
        Me.名称Label2.BackColor = System.Drawing.Color.Blue
        Me.名称Label2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.名称Label2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.名称Label2.ForeColor = System.Drawing.Color.White
        Me.名称Label2.Location = New System.Drawing.Point(404, 119)
        Me.名称Label2.Name = "名称Label2"
        Me.名称Label2.Size = New System.Drawing.Size(131, 31)
        Me.名称Label2.TabIndex = 158
        Me.名称Label2.Text = "はかり０１"
        Me.名称Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '名称Label1
        '
        Me.名称Label1.BackColor = System.Drawing.Color.Blue
        Me.名称Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.名称Label1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.名称Label1.ForeColor = System.Drawing.Color.White
        Me.名称Label1.Location = New System.Drawing.Point(267, 119)
        Me.名称Label1.Name = "名称Label1"
        Me.名称Label1.Size = New System.Drawing.Size(131, 31)
        Me.名称Label1.TabIndex = 157
        Me.名称Label1.Text = "12345678901234567890123456789012345678901234567890"
        Me.名称Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'はかり1
        '
        Me.はかり1.BackColor = System.Drawing.Color.Transparent
        Me.はかり1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.はかり1.ForeColor = System.Drawing.Color.Black
        Me.はかり1.Location = New System.Drawing.Point(267, 98)
        Me.はかり1.Name = "はかり1"
        Me.はかり1.Size = New System.Drawing.Size(131, 23)
        Me.はかり1.TabIndex = 217
        Me.はかり1.Text = "No.1"
        Me.はかり1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'はかり2
        '
        Me.はかり2.BackColor = System.Drawing.Color.Transparent
        Me.はかり2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.はかり2.ForeColor = System.Drawing.Color.Black
        Me.はかり2.Location = New System.Drawing.Point(404, 98)
        Me.はかり2.Name = "はかり2"
        Me.はかり2.Size = New System.Drawing.Size(131, 23)
        Me.はかり2.TabIndex = 218
        Me.はかり2.Text = "No.2"
        Me.はかり2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'はかり3
        '
        Me.はかり3.BackColor = System.Drawing.Color.Transparent
        Me.はかり3.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.はかり3.ForeColor = System.Drawing.Color.Black
        Me.はかり3.Location = New System.Drawing.Point(541, 98)
        Me.はかり3.Name = "はかり3"
        Me.はかり3.Size = New System.Drawing.Size(131, 23)
        Me.はかり3.TabIndex = 219
        Me.はかり3.Text = "No.3"
        Me.はかり3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'はかり4
        '
        Me.はかり4.BackColor = System.Drawing.Color.Transparent
        Me.はかり4.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.はかり4.ForeColor = System.Drawing.Color.Black
        Me.はかり4.Location = New System.Drawing.Point(678, 98)
        Me.はかり4.Name = "はかり4"
        Me.はかり4.Size = New System.Drawing.Size(131, 23)
        Me.はかり4.TabIndex = 220
        Me.はかり4.Text = "No.4"
        Me.はかり4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'はかり5
        '
        Me.はかり5.BackColor = System.Drawing.Color.Transparent
        Me.はかり5.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.はかり5.ForeColor = System.Drawing.Color.Black
        Me.はかり5.Location = New System.Drawing.Point(815, 98)
        Me.はかり5.Name = "はかり5"
        Me.はかり5.Size = New System.Drawing.Size(131, 23)
        Me.はかり5.TabIndex = 221
        Me.はかり5.Text = "No.5"
        Me.はかり5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'はかり10
        '
        Me.はかり10.BackColor = System.Drawing.Color.Transparent
        Me.はかり10.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.はかり10.ForeColor = System.Drawing.Color.Black
        Me.はかり10.Location = New System.Drawing.Point(815, 177)
        Me.はかり10.Name = "はかり10"
        Me.はかり10.Size = New System.Drawing.Size(131, 23)
        Me.はかり10.TabIndex = 226
        Me.はかり10.Text = "No.10"
        Me.はかり10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'はかり9
        '
        Me.はかり9.BackColor = System.Drawing.Color.Transparent
        Me.はかり9.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.はかり9.ForeColor = System.Drawing.Color.Black
        Me.はかり9.Location = New System.Drawing.Point(678, 177)
        Me.はかり9.Name = "はかり9"
        Me.はかり9.Size = New System.Drawing.Size(131, 23)
        Me.はかり9.TabIndex = 225
        Me.はかり9.Text = "No.9"
        Me.はかり9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'はかり8
        '
        Me.はかり8.BackColor = System.Drawing.Color.Transparent
        Me.はかり8.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.はかり8.ForeColor = System.Drawing.Color.Black
        Me.はかり8.Location = New System.Drawing.Point(541, 177)
        Me.はかり8.Name = "はかり8"
        Me.はかり8.Size = New System.Drawing.Size(131, 23)
        Me.はかり8.TabIndex = 224
        Me.はかり8.Text = "No.8"
        Me.はかり8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'はかり7
        '
        Me.はかり7.BackColor = System.Drawing.Color.Transparent
        Me.はかり7.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.はかり7.ForeColor = System.Drawing.Color.Black
        Me.はかり7.Location = New System.Drawing.Point(404, 177)
        Me.はかり7.Name = "はかり7"
        Me.はかり7.Size = New System.Drawing.Size(131, 23)
        Me.はかり7.TabIndex = 223
        Me.はかり7.Text = "No.7"
        Me.はかり7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'はかり6
        '
        Me.はかり6.BackColor = System.Drawing.Color.Transparent
        Me.はかり6.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.はかり6.ForeColor = System.Drawing.Color.Black
        Me.はかり6.Location = New System.Drawing.Point(267, 177)
        Me.はかり6.Name = "はかり6"
        Me.はかり6.Size = New System.Drawing.Size(131, 23)
        Me.はかり6.TabIndex = 222
        Me.はかり6.Text = "No.6"
        Me.はかり6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'はかり15
        '
        Me.はかり15.BackColor = System.Drawing.Color.Transparent
        Me.はかり15.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.はかり15.ForeColor = System.Drawing.Color.Black
        Me.はかり15.Location = New System.Drawing.Point(815, 255)
        Me.はかり15.Name = "はかり15"
        Me.はかり15.Size = New System.Drawing.Size(131, 23)
        Me.はかり15.TabIndex = 231
        Me.はかり15.Text = "No.15"
        Me.はかり15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'はかり14
        '
        Me.はかり14.BackColor = System.Drawing.Color.Transparent
        Me.はかり14.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.はかり14.ForeColor = System.Drawing.Color.Black
        Me.はかり14.Location = New System.Drawing.Point(678, 255)
        Me.はかり14.Name = "はかり14"
        Me.はかり14.Size = New System.Drawing.Size(131, 23)
        Me.はかり14.TabIndex = 230
        Me.はかり14.Text = "No.14"
        Me.はかり14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'はかり13
        '
        Me.はかり13.BackColor = System.Drawing.Color.Transparent
        Me.はかり13.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.はかり13.ForeColor = System.Drawing.Color.Black
        Me.はかり13.Location = New System.Drawing.Point(541, 255)
        Me.はかり13.Name = "はかり13"
        Me.はかり13.Size = New System.Drawing.Size(131, 23)
        Me.はかり13.TabIndex = 229
        Me.はかり13.Text = "No.13"
        Me.はかり13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'はかり12
        '
        Me.はかり12.BackColor = System.Drawing.Color.Transparent
        Me.はかり12.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.はかり12.ForeColor = System.Drawing.Color.Black
        Me.はかり12.Location = New System.Drawing.Point(404, 255)
        Me.はかり12.Name = "はかり12"
        Me.はかり12.Size = New System.Drawing.Size(131, 23)
        Me.はかり12.TabIndex = 228
        Me.はかり12.Text = "No.12"
        Me.はかり12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'はかり11
        '
        Me.はかり11.BackColor = System.Drawing.Color.Transparent
        Me.はかり11.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.はかり11.ForeColor = System.Drawing.Color.Black
        Me.はかり11.Location = New System.Drawing.Point(267, 255)
        Me.はかり11.Name = "はかり11"
        Me.はかり11.Size = New System.Drawing.Size(131, 23)
        Me.はかり11.TabIndex = 227
        Me.はかり11.Text = "No.11"
        Me.はかり11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'はかり20
        '
        Me.はかり20.BackColor = System.Drawing.Color.Transparent
        Me.はかり20.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.はかり20.ForeColor = System.Drawing.Color.Black
        Me.はかり20.Location = New System.Drawing.Point(815, 333)
        Me.はかり20.Name = "はかり20"
        Me.はかり20.Size = New System.Drawing.Size(131, 23)
        Me.はかり20.TabIndex = 236
        Me.はかり20.Text = "No.20"
        Me.はかり20.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'はかり19
        '
        Me.はかり19.BackColor = System.Drawing.Color.Transparent
        Me.はかり19.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.はかり19.ForeColor = System.Drawing.Color.Black
        Me.はかり19.Location = New System.Drawing.Point(678, 333)
        Me.はかり19.Name = "はかり19"
        Me.はかり19.Size = New System.Drawing.Size(131, 23)
        Me.はかり19.TabIndex = 235
        Me.はかり19.Text = "No.19"
        Me.はかり19.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'はかり18
        '
        Me.はかり18.BackColor = System.Drawing.Color.Transparent
        Me.はかり18.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.はかり18.ForeColor = System.Drawing.Color.Black
        Me.はかり18.Location = New System.Drawing.Point(541, 333)
        Me.はかり18.Name = "はかり18"
        Me.はかり18.Size = New System.Drawing.Size(131, 23)
        Me.はかり18.TabIndex = 234
        Me.はかり18.Text = "No.18"
        Me.はかり18.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'はかり17
        '
        Me.はかり17.BackColor = System.Drawing.Color.Transparent
        Me.はかり17.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.はかり17.ForeColor = System.Drawing.Color.Black
        Me.はかり17.Location = New System.Drawing.Point(404, 333)
        Me.はかり17.Name = "はかり17"
        Me.はかり17.Size = New System.Drawing.Size(131, 23)
        Me.はかり17.TabIndex = 233
        Me.はかり17.Text = "No.17"
        Me.はかり17.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'はかり16
        '
        Me.はかり16.BackColor = System.Drawing.Color.Transparent
        Me.はかり16.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.はかり16.ForeColor = System.Drawing.Color.Black
        Me.はかり16.Location = New System.Drawing.Point(267, 333)
        Me.はかり16.Name = "はかり16"
        Me.はかり16.Size = New System.Drawing.Size(131, 23)
        Me.はかり16.TabIndex = 232
        Me.はかり16.Text = "No.16"
        Me.はかり16.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'はかり25
        '
        Me.はかり25.BackColor = System.Drawing.Color.Transparent
        Me.はかり25.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.はかり25.ForeColor = System.Drawing.Color.Black
        Me.はかり25.Location = New System.Drawing.Point(815, 409)
        Me.はかり25.Name = "はかり25"
        Me.はかり25.Size = New System.Drawing.Size(131, 23)
        Me.はかり25.TabIndex = 241
        Me.はかり25.Text = "No.25"
        Me.はかり25.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'はかり24
        '
        Me.はかり24.BackColor = System.Drawing.Color.Transparent
        Me.はかり24.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.はかり24.ForeColor = System.Drawing.Color.Black
        Me.はかり24.Location = New System.Drawing.Point(678, 409)
        Me.はかり24.Name = "はかり24"
        Me.はかり24.Size = New System.Drawing.Size(131, 23)
        Me.はかり24.TabIndex = 240
        Me.はかり24.Text = "No.24"
        Me.はかり24.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'はかり23
        '
        Me.はかり23.BackColor = System.Drawing.Color.Transparent
        Me.はかり23.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.はかり23.ForeColor = System.Drawing.Color.Black
        Me.はかり23.Location = New System.Drawing.Point(541, 409)
        Me.はかり23.Name = "はかり23"
        Me.はかり23.Size = New System.Drawing.Size(131, 23)
        Me.はかり23.TabIndex = 239
        Me.はかり23.Text = "No.23"
        Me.はかり23.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'はかり22
        '
        Me.はかり22.BackColor = System.Drawing.Color.Transparent
        Me.はかり22.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.はかり22.ForeColor = System.Drawing.Color.Black
        Me.はかり22.Location = New System.Drawing.Point(404, 409)
        Me.はかり22.Name = "はかり22"
        Me.はかり22.Size = New System.Drawing.Size(131, 23)
        Me.はかり22.TabIndex = 238
        Me.はかり22.Text = "No.22"
        Me.はかり22.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'はかり21
        '
        Me.はかり21.BackColor = System.Drawing.Color.Transparent
        Me.はかり21.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.はかり21.ForeColor = System.Drawing.Color.Black
        Me.はかり21.Location = New System.Drawing.Point(267, 409)
        Me.はかり21.Name = "はかり21"
        Me.はかり21.Size = New System.Drawing.Size(131, 23)
        Me.はかり21.TabIndex = 237
        Me.はかり21.Text = "No.21"
        Me.はかり21.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'はかり30
        '
        Me.はかり30.BackColor = System.Drawing.Color.Transparent
        Me.はかり30.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.はかり30.ForeColor = System.Drawing.Color.Black
        Me.はかり30.Location = New System.Drawing.Point(815, 487)
        Me.はかり30.Name = "はかり30"
        Me.はかり30.Size = New System.Drawing.Size(131, 23)
        Me.はかり30.TabIndex = 246
        Me.はかり30.Text = "No.30"
        Me.はかり30.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'はかり29
        '
        Me.はかり29.BackColor = System.Drawing.Color.Transparent
        Me.はかり29.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.はかり29.ForeColor = System.Drawing.Color.Black
        Me.はかり29.Location = New System.Drawing.Point(678, 487)
        Me.はかり29.Name = "はかり29"
        Me.はかり29.Size = New System.Drawing.Size(131, 23)
        Me.はかり29.TabIndex = 245
        Me.はかり29.Text = "No.29"
        Me.はかり29.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'はかり28
        '
        Me.はかり28.BackColor = System.Drawing.Color.Transparent
        Me.はかり28.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.はかり28.ForeColor = System.Drawing.Color.Black
        Me.はかり28.Location = New System.Drawing.Point(541, 487)
        Me.はかり28.Name = "はかり28"
        Me.はかり28.Size = New System.Drawing.Size(131, 23)
        Me.はかり28.TabIndex = 244
        Me.はかり28.Text = "No.28"
        Me.はかり28.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'はかり27
        '
        Me.はかり27.BackColor = System.Drawing.Color.Transparent
        Me.はかり27.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.はかり27.ForeColor = System.Drawing.Color.Black
        Me.はかり27.Location = New System.Drawing.Point(404, 487)
        Me.はかり27.Name = "はかり27"
        Me.はかり27.Size = New System.Drawing.Size(131, 23)
        Me.はかり27.TabIndex = 243
        Me.はかり27.Text = "No.27"
        Me.はかり27.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'はかり26
        '
        Me.はかり26.BackColor = System.Drawing.Color.Transparent
        Me.はかり26.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.はかり26.ForeColor = System.Drawing.Color.Black
        Me.はかり26.Location = New System.Drawing.Point(267, 487)
        Me.はかり26.Name = "はかり26"
        Me.はかり26.Size = New System.Drawing.Size(131, 23)
        Me.はかり26.TabIndex = 242
        Me.はかり26.Text = "No.26"
        Me.はかり26.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Cmd通信開始中断
        '
        Me.Cmd通信開始中断.BackColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(210, Byte), Integer), CType(CType(160, Byte), Integer))
        Me.Cmd通信開始中断.Cursor = System.Windows.Forms.Cursors.Default
        Me.Cmd通信開始中断.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Cmd通信開始中断.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Cmd通信開始中断.Location = New System.Drawing.Point(23, 440)
        Me.Cmd通信開始中断.Name = "Cmd通信開始中断"
        Me.Cmd通信開始中断.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Cmd通信開始中断.Size = New System.Drawing.Size(121, 43)
        Me.Cmd通信開始中断.TabIndex = 4
        Me.Cmd通信開始中断.Text = "通信開始"
        Me.Cmd通信開始中断.UseVisualStyleBackColor = False
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.再接続ToolStripMenuItem, Me.ToolStripSeparator1, Me.ToolStripMenuItem1_Check1, Me.ToolStripMenuItem1_Check2, Me.ToolStripMenuItem1_Check3})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.ShowCheckMargin = True
        Me.ContextMenuStrip1.ShowImageMargin = False
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(107, 98)
        '
        '再接続ToolStripMenuItem
        '
        Me.再接続ToolStripMenuItem.Name = "再接続ToolStripMenuItem"
        Me.再接続ToolStripMenuItem.Size = New System.Drawing.Size(106, 22)
        Me.再接続ToolStripMenuItem.Text = "再接続"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(103, 6)
        '
        'ToolStripMenuItem1_Check1
        '
        Me.ToolStripMenuItem1_Check1.Name = "ToolStripMenuItem1_Check1"
        Me.ToolStripMenuItem1_Check1.Size = New System.Drawing.Size(106, 22)
        Me.ToolStripMenuItem1_Check1.Text = "品名"
        '
        'ToolStripMenuItem1_Check2
        '
        Me.ToolStripMenuItem1_Check2.Name = "ToolStripMenuItem1_Check2"
        Me.ToolStripMenuItem1_Check2.Size = New System.Drawing.Size(106, 22)
        Me.ToolStripMenuItem1_Check2.Text = "下限値"
        '
        'ToolStripMenuItem1_Check3
        '
        Me.ToolStripMenuItem1_Check3.Name = "ToolStripMenuItem1_Check3"
        Me.ToolStripMenuItem1_Check3.Size = New System.Drawing.Size(106, 22)
        Me.ToolStripMenuItem1_Check3.Text = "上限値"
        '
        'ContextMenuStrip2
        '
        Me.ContextMenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.ToolStripSeparator2, Me.ToolStripMenuItem2_Check1, Me.ToolStripMenuItem2_Check2, Me.ToolStripMenuItem2_Check3})
        Me.ContextMenuStrip2.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip2.ShowCheckMargin = True
        Me.ContextMenuStrip2.ShowImageMargin = False
        Me.ContextMenuStrip2.Size = New System.Drawing.Size(107, 98)
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(106, 22)
        Me.ToolStripMenuItem1.Text = "再接続"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(103, 6)
        '
        'ToolStripMenuItem2_Check1
        '
        Me.ToolStripMenuItem2_Check1.Name = "ToolStripMenuItem2_Check1"
        Me.ToolStripMenuItem2_Check1.Size = New System.Drawing.Size(106, 22)
        Me.ToolStripMenuItem2_Check1.Text = "品名"
        '
        'ToolStripMenuItem2_Check2
        '
        Me.ToolStripMenuItem2_Check2.Name = "ToolStripMenuItem2_Check2"
        Me.ToolStripMenuItem2_Check2.Size = New System.Drawing.Size(106, 22)
        Me.ToolStripMenuItem2_Check2.Text = "下限値"
        '
        'ToolStripMenuItem2_Check3
        '
        Me.ToolStripMenuItem2_Check3.Name = "ToolStripMenuItem2_Check3"
        Me.ToolStripMenuItem2_Check3.Size = New System.Drawing.Size(106, 22)
        Me.ToolStripMenuItem2_Check3.Text = "上限値"
        '
        'ContextMenuStrip3
        '
        Me.ContextMenuStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem2, Me.ToolStripSeparator3, Me.ToolStripMenuItem3_Check1, Me.ToolStripMenuItem3_Check2, Me.ToolStripMenuItem3_Check3})
        Me.ContextMenuStrip3.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip3.ShowCheckMargin = True
        Me.ContextMenuStrip3.ShowImageMargin = False
        Me.ContextMenuStrip3.Size = New System.Drawing.Size(107, 98)
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(106, 22)
        Me.ToolStripMenuItem2.Text = "再接続"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(103, 6)
        '
        'ToolStripMenuItem3_Check1
        '
        Me.ToolStripMenuItem3_Check1.Name = "ToolStripMenuItem3_Check1"
        Me.ToolStripMenuItem3_Check1.Size = New System.Drawing.Size(106, 22)
        Me.ToolStripMenuItem3_Check1.Text = "品名"
        '
        'ToolStripMenuItem3_Check2
        '
        Me.ToolStripMenuItem3_Check2.Name = "ToolStripMenuItem3_Check2"
        Me.ToolStripMenuItem3_Check2.Size = New System.Drawing.Size(106, 22)
        Me.ToolStripMenuItem3_Check2.Text = "下限値"
        '
        'ToolStripMenuItem3_Check3
        '
        Me.ToolStripMenuItem3_Check3.Name = "ToolStripMenuItem3_Check3"
        Me.ToolStripMenuItem3_Check3.Size = New System.Drawing.Size(106, 22)
        Me.ToolStripMenuItem3_Check3.Text = "上限値"
        '
        'ContextMenuStrip4
        '
        Me.ContextMenuStrip4.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem3, Me.ToolStripSeparator4, Me.ToolStripMenuItem4_Check1, Me.ToolStripMenuItem4_Check2, Me.ToolStripMenuItem4_Check3})
        Me.ContextMenuStrip4.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip4.ShowCheckMargin = True
        Me.ContextMenuStrip4.ShowImageMargin = False
        Me.ContextMenuStrip4.Size = New System.Drawing.Size(107, 98)
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(106, 22)
        Me.ToolStripMenuItem3.Text = "再接続"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(103, 6)
        '
        'ToolStripMenuItem4_Check1
        '
        Me.ToolStripMenuItem4_Check1.Name = "ToolStripMenuItem4_Check1"
        Me.ToolStripMenuItem4_Check1.Size = New System.Drawing.Size(106, 22)
        Me.ToolStripMenuItem4_Check1.Text = "品名"
        '
        'ToolStripMenuItem4_Check2
        '
        Me.ToolStripMenuItem4_Check2.Name = "ToolStripMenuItem4_Check2"
        Me.ToolStripMenuItem4_Check2.Size = New System.Drawing.Size(106, 22)
        Me.ToolStripMenuItem4_Check2.Text = "下限値"
        '
        'ToolStripMenuItem4_Check3
        '
        Me.ToolStripMenuItem4_Check3.Name = "ToolStripMenuItem4_Check3"
        Me.ToolStripMenuItem4_Check3.Size = New System.Drawing.Size(106, 22)
        Me.ToolStripMenuItem4_Check3.Text = "上限値"
        '
        'ContextMenuStrip5
        '
        Me.ContextMenuStrip5.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem4, Me.ToolStripSeparator5, Me.ToolStripMenuItem5_Check1, Me.ToolStripMenuItem5_Check2, Me.ToolStripMenuItem5_Check3})
        Me.ContextMenuStrip5.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip5.ShowCheckMargin = True
        Me.ContextMenuStrip5.ShowImageMargin = False
        Me.ContextMenuStrip5.Size = New System.Drawing.Size(107, 98)
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(106, 22)
        Me.ToolStripMenuItem4.Text = "再接続"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(103, 6)
        '
        'ToolStripMenuItem5_Check1
        '
        Me.ToolStripMenuItem5_Check1.Name = "ToolStripMenuItem5_Check1"
        Me.ToolStripMenuItem5_Check1.Size = New System.Drawing.Size(106, 22)
        Me.ToolStripMenuItem5_Check1.Text = "品名"
        '
        'ToolStripMenuItem5_Check2
        '
        Me.ToolStripMenuItem5_Check2.Name = "ToolStripMenuItem5_Check2"
        Me.ToolStripMenuItem5_Check2.Size = New System.Drawing.Size(106, 22)
        Me.ToolStripMenuItem5_Check2.Text = "下限値"
        '
        'ToolStripMenuItem5_Check3
        '
        Me.ToolStripMenuItem5_Check3.Name = "ToolStripMenuItem5_Check3"
        Me.ToolStripMenuItem5_Check3.Size = New System.Drawing.Size(106, 22)
        Me.ToolStripMenuItem5_Check3.Text = "上限値"
        '
        'ContextMenuStrip7
        '
        Me.ContextMenuStrip7.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem6, Me.ToolStripSeparator7, Me.ToolStripMenuItem7_Check1, Me.ToolStripMenuItem7_Check2, Me.ToolStripMenuItem7_Check3})
        Me.ContextMenuStrip7.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip7.ShowCheckMargin = True
        Me.ContextMenuStrip7.ShowImageMargin = False
        Me.ContextMenuStrip7.Size = New System.Drawing.Size(107, 98)
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(106, 22)
        Me.ToolStripMenuItem6.Text = "再接続"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(103, 6)
        '
        'ToolStripMenuItem7_Check1
        '
        Me.ToolStripMenuItem7_Check1.Name = "ToolStripMenuItem7_Check1"
        Me.ToolStripMenuItem7_Check1.Size = New System.Drawing.Size(106, 22)
        Me.ToolStripMenuItem7_Check1.Text = "品名"
        '
        'ToolStripMenuItem7_Check2
        '
        Me.ToolStripMenuItem7_Check2.Name = "ToolStripMenuItem7_Check2"
        Me.ToolStripMenuItem7_Check2.Size = New System.Drawing.Size(106, 22)
        Me.ToolStripMenuItem7_Check2.Text = "下限値"
        '
        'ToolStripMenuItem7_Check3
        '
        Me.ToolStripMenuItem7_Check3.Name = "ToolStripMenuItem7_Check3"
        Me.ToolStripMenuItem7_Check3.Size = New System.Drawing.Size(106, 22)
        Me.ToolStripMenuItem7_Check3.Text = "上限値"
        '
        'ContextMenuStrip8
        '
        Me.ContextMenuStrip8.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem7, Me.ToolStripSeparator8, Me.ToolStripMenuItem8_Check1, Me.ToolStripMenuItem8_Check2, Me.ToolStripMenuItem8_Check3})
        Me.ContextMenuStrip8.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip8.ShowCheckMargin = True
        Me.ContextMenuStrip8.ShowImageMargin = False
        Me.ContextMenuStrip8.Size = New System.Drawing.Size(107, 98)
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Size = New System.Drawing.Size(106, 22)
        Me.ToolStripMenuItem7.Text = "再接続"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(103, 6)
        '
        'ToolStripMenuItem8_Check1
        '
        Me.ToolStripMenuItem8_Check1.Name = "ToolStripMenuItem8_Check1"
        Me.ToolStripMenuItem8_Check1.Size = New System.Drawing.Size(106, 22)
        Me.ToolStripMenuItem8_Check1.Text = "品名"
        '
        'ToolStripMenuItem8_Check2
        '
        Me.ToolStripMenuItem8_Check2.Name = "ToolStripMenuItem8_Check2"
        Me.ToolStripMenuItem8_Check2.Size = New System.Drawing.Size(106, 22)
        Me.ToolStripMenuItem8_Check2.Text = "下限値"
        '
        'ToolStripMenuItem8_Check3
        '
        Me.ToolStripMenuItem8_Check3.Name = "ToolStripMenuItem8_Check3"
        Me.ToolStripMenuItem8_Check3.Size = New System.Drawing.Size(106, 22)
        Me.ToolStripMenuItem8_Check3.Text = "上限値"
        '
        'ContextMenuStrip9
        '
        Me.ContextMenuStrip9.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem8, Me.ToolStripSeparator9, Me.ToolStripMenuItem9_Check1, Me.ToolStripMenuItem9_Check2, Me.ToolStripMenuItem9_Check3})
        Me.ContextMenuStrip9.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip9.ShowCheckMargin = True
        Me.ContextMenuStrip9.ShowImageMargin = False
        Me.ContextMenuStrip9.Size = New System.Drawing.Size(107, 98)
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        Me.ToolStripMenuItem8.Size = New System.Drawing.Size(106, 22)
        Me.ToolStripMenuItem8.Text = "再接続"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(103, 6)
        '
        'ToolStripMenuItem9_Check1
        '
        Me.ToolStripMenuItem9_Check1.Name = "ToolStripMenuItem9_Check1"
        Me.ToolStripMenuItem9_Check1.Size = New System.Drawing.Size(106, 22)
        Me.ToolStripMenuItem9_Check1.Text = "品名"
        '
        'ToolStripMenuItem9_Check2
        '
        Me.ToolStripMenuItem9_Check2.Name = "ToolStripMenuItem9_Check2"
        Me.ToolStripMenuItem9_Check2.Size = New System.Drawing.Size(106, 22)
        Me.ToolStripMenuItem9_Check2.Text = "下限値"
        '
        'ToolStripMenuItem9_Check3
        '
        Me.ToolStripMenuItem9_Check3.Name = "ToolStripMenuItem9_Check3"
        Me.ToolStripMenuItem9_Check3.Size = New System.Drawing.Size(106, 22)
        Me.ToolStripMenuItem9_Check3.Text = "上限値"
        '
        'ContextMenuStrip10
        '
        Me.ContextMenuStrip10.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem9, Me.ToolStripSeparator10, Me.ToolStripMenuItem10_Check1, Me.ToolStripMenuItem10_Check2, Me.ToolStripMenuItem10_Check3})
        Me.ContextMenuStrip10.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip10.ShowCheckMargin = True
        Me.ContextMenuStrip10.ShowImageMargin = False
        Me.ContextMenuStrip10.Size = New System.Drawing.Size(107, 98)
        '
        'ToolStripMenuItem9
        '
        Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
        Me.ToolStripMenuItem9.Size = New System.Drawing.Size(106, 22)
        Me.ToolStripMenuItem9.Text = "再接続"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(103, 6)
        '
        'ToolStripMenuItem10_Check1
        '
        Me.ToolStripMenuItem10_Check1.Name = "ToolStripMenuItem10_Check1"
        Me.ToolStripMenuItem10_Check1.Size = New System.Drawing.Size(106, 22)
        Me.ToolStripMenuItem10_Check1.Text = "品名"
        '
        'ToolStripMenuItem10_Check2
        '
        Me.ToolStripMenuItem10_Check2.Name = "ToolStripMenuItem10_Check2"
        Me.ToolStripMenuItem10_Check2.Size = New System.Drawing.Size(106, 22)
        Me.ToolStripMenuItem10_Check2.Text = "下限値"
        '
        'ToolStripMenuItem10_Check3
        '
        Me.ToolStripMenuItem10_Check3.Name = "ToolStripMenuItem10_Check3"
        Me.ToolStripMenuItem10_Check3.Size = New System.Drawing.Size(106, 22)
        Me.ToolStripMenuItem10_Check3.Text = "上限値"
        '
        'ContextMenuStrip11
        '
        Me.ContextMenuStrip11.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem10, Me.ToolStripSeparator11, Me.ToolStripMenuItem11_Check1, Me.ToolStripMenuItem11_Check2, Me.ToolStripMenuItem11_Check3})
        Me.ContextMenuStrip11.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip11.ShowCheckMargin = True
        Me.ContextMenuStrip11.ShowImageMargin = False
        Me.ContextMenuStrip11.Size = New System.Drawing.Size(107, 98)
        '
        'ToolStripMenuItem10
        '
        Me.ToolStripMenuItem10.Name = "ToolStripMenuItem10"
        Me.ToolStripMenuItem10.Size = New System.Drawing.Size(106, 22)
        Me.ToolStripMenuItem10.Text = "再接続"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(103, 6)
        '
        'ToolStripMenuItem11_Check1
        '
        Me.ToolStripMenuItem11_Check1.Name = "ToolStripMenuItem11_Check1"
        Me.ToolStripMenuItem11_Check1.Size = New System.Drawing.Size(106, 22)
        Me.ToolStripMenuItem11_Check1.Text = "品名"
        '
        'ToolStripMenuItem11_Check2
        '
        Me.ToolStripMenuItem11_Check2.Name = "ToolStripMenuItem11_Check2"
        Me.ToolStripMenuItem11_Check2.Size = New System.Drawing.Size(106, 22)
        Me.ToolStripMenuItem11_Check2.Text = "下限値"
        '
        'ToolStripMenuItem11_Check3
        '
        Me.ToolStripMenuItem11_Check3.Name = "ToolStripMenuItem11_Check3"
        Me.ToolStripMenuItem11_Check3.Size = New System.Drawing.Size(106, 22)
        Me.ToolStripMenuItem11_Check3.Text = "上限値"
        '
        'ContextMenuStrip12
        '
        Me.ContextMenuStrip12.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem11, Me.ToolStripSeparator12, Me.ToolStripMenuItem12_Check1, Me.ToolStripMenuItem12_Check2, Me.ToolStripMenuItem12_Check3})
        Me.ContextMenuStrip12.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip12.ShowCheckMargin = True
        Me.ContextMenuStrip12.ShowImageMargin = False
        Me.ContextMenuStrip12.Size = New System.Drawing.Size(107, 98)
        '
        'ToolStripMenuItem11
        '
        Me.ToolStripMenuItem11.Name = "ToolStripMenuItem11"
        Me.ToolStripMenuItem11.Size = New System.Drawing.Size(106, 22)
        Me.ToolStripMenuItem11.Text = "再接続"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(103, 6)
        '
        'ToolStripMenuItem12_Check1
        '
        Me.ToolStripMenuItem12_Check1.Name = "ToolStripMenuItem12_Check1"
        Me.ToolStripMenuItem12_Check1.Size = New System.Drawing.Size(106, 22)
        Me.ToolStripMenuItem12_Check1.Text = "品名"
        '
        'ToolStripMenuItem12_Check2
        '
        Me.ToolStripMenuItem12_Check2.Name = "ToolStripMenuItem12_Check2"
        Me.ToolStripMenuItem12_Check2.Size = New System.Drawing.Size(106, 22)
        Me.ToolStripMenuItem12_Check2.Text = "下限値"
        '
        'ToolStripMenuItem12_Check3
        '
        Me.ToolStripMenuItem12_Check3.Name = "ToolStripMenuItem12_Check3"
        Me.ToolStripMenuItem12_Check3.Size = New System.Drawing.Size(106, 22)
        Me.ToolStripMenuItem12_Check3.Text = "上限値"
        '
        'ContextMenuStrip13
        '
        Me.ContextMenuStrip13.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem12, Me.ToolStripSeparator13, Me.ToolStripMenuItem13_Check1, Me.ToolStripMenuItem13_Check2, Me.ToolStripMenuItem13_Check3})
        Me.ContextMenuStrip13.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip13.ShowCheckMargin = True
        Me.ContextMenuStrip13.ShowImageMargin = False
        Me.ContextMenuStrip13.Size = New System.Drawing.Size(107, 98)
        '
        'ToolStripMenuItem12
        '
        Me.ToolStripMenuItem12.Name = "ToolStripMenuItem12"
        Me.ToolStripMenuItem12.Size = New System.Drawing.Size(106, 22)
        Me.ToolStripMenuItem12.Text = "再接続"
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(103, 6)
        '
        'ToolStripMenuItem13_Check1
        '
        Me.ToolStripMenuItem13_Check1.Name = "ToolStripMenuItem13_Check1"
        Me.ToolStripMenuItem13_Check1.Size = New System.Drawing.Size(106, 22)
        Me.ToolStripMenuItem13_Check1.Text = "品名"
        '
        'ToolStripMenuItem13_Check2
        '
        Me.ToolStripMenuItem13_Check2.Name = "ToolStripMenuItem13_Check2"
        Me.ToolStripMenuItem13_Check2.Size = New System.Drawing.Size(106, 22)
        Me.ToolStripMenuItem13_Check2.Text = "下限値"
        '
        'ToolStripMenuItem13_Check3
        '
        Me.ToolStripMenuItem13_Check3.Name = "ToolStripMenuItem13_Check3"
        Me.ToolStripMenuItem13_Check3.Size = New System.Drawing.Size(106, 22)
        Me.ToolStripMenuItem13_Check3.Text = "上限値"
        '
        'ContextMenuStrip14
        '
        Me.ContextMenuStrip14.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem13, Me.ToolStripSeparator14, Me.ToolStripMenuItem14_Check1, Me.ToolStripMenuItem14_Check2, Me.ToolStripMenuItem14_Check3})
        Me.ContextMenuStrip14.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip14.ShowCheckMargin = True
        Me.ContextMenuStrip14.ShowImageMargin = False
        Me.ContextMenuStrip14.Size = New System.Drawing.Size(107, 98)
        '
        'ToolStripMenuItem13
        '
        Me.ToolStripMenuItem13.Name = "ToolStripMenuItem13"
        Me.ToolStripMenuItem13.Size = New System.Drawing.Size(106, 22)
        Me.ToolStripMenuItem13.Text = "再接続"
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        Me.ToolStripSeparator14.Size = New System.Drawing.Size(103, 6)
        '
        'ToolStripMenuItem14_Check1
        '
        Me.ToolStripMenuItem14_Check1.Name = "ToolStripMenuItem14_Check1"
        Me.ToolStripMenuItem14_Check1.Size = New System.Drawing.Size(106, 22)
        Me.ToolStripMenuItem14_Check1.Text = "品名"
        '
        'ToolStripMenuItem14_Check2
        '
        Me.ToolStripMenuItem14_Check2.Name = "ToolStripMenuItem14_Check2"
        Me.ToolStripMenuItem14_Check2.Size = New System.Drawing.Size(106, 22)
        Me.ToolStripMenuItem14_Check2.Text = "下限値"
        '
        'ToolStripMenuItem14_Check3
        '
        Me.ToolStripMenuItem14_Check3.Name = "ToolStripMenuItem14_Check3"
        Me.ToolStripMenuItem14_Check3.Size = New System.Drawing.Size(106, 22)
        Me.ToolStripMenuItem14_Check3.Text = "上限値"
        '
        'ContextMenuStrip15
        '
        Me.ContextMenuStrip15.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem14, Me.ToolStripSeparator15, Me.ToolStripMenuItem15_Check1, Me.ToolStripMenuItem15_Check2, Me.ToolStripMenuItem15_Check3})
        Me.ContextMenuStrip15.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip15.ShowCheckMargin = True
        Me.ContextMenuStrip15.ShowImageMargin = False
        Me.ContextMenuStrip15.Size = New System.Drawing.Size(107, 98)
        '
        'ToolStripMenuItem14
        '
        Me.ToolStripMenuItem14.Name = "ToolStripMenuItem14"
        Me.ToolStripMenuItem14.Size = New System.Drawing.Size(106, 22)
        Me.ToolStripMenuItem14.Text = "再接続"
        '
        'ToolStripSeparator15
        '
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        Me.ToolStripSeparator15.Size = New System.Drawing.Size(103, 6)
        '
        'ToolStripMenuItem15_Check1
        '
        Me.ToolStripMenuItem15_Check1.Name = "ToolStripMenuItem15_Check1"
        Me.ToolStripMenuItem15_Check1.Size = New System.Drawing.Size(106, 22)
        Me.ToolStripMenuItem15_Check1.Text = "品名"
        '
        'ToolStripMenuItem15_Check2
        '
        Me.ToolStripMenuItem15_Check2.Name = "ToolStripMenuItem15_Check2"
        Me.ToolStripMenuItem15_Check2.Size = New System.Drawing.Size(106, 22)
        Me.ToolStripMenuItem15_Check2.Text = "下限値"
        '
        'ToolStripMenuItem15_Check3
        '
        Me.ToolStripMenuItem15_Check3.Name = "ToolStripMenuItem15_Check3"
        Me.ToolStripMenuItem15_Check3.Size = New System.Drawing.Size(106, 22)
        Me.ToolStripMenuItem15_Check3.Text = "上限値"
        '
        'ContextMenuStrip16
        '
        Me.ContextMenuStrip16.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem15, Me.ToolStripSeparator16, Me.ToolStripMenuItem16_Check1, Me.ToolStripMenuItem16_Check2, Me.ToolStripMenuItem16_Check3})
        Me.ContextMenuStrip16.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip16.ShowCheckMargin = True
        Me.ContextMenuStrip16.ShowImageMargin = False
        Me.ContextMenuStrip16.Size = New System.Drawing.Size(107, 98)
        '
        'ToolStripMenuItem15
        '
        Me.ToolStripMenuItem15.Name = "ToolStripMenuItem15"
        Me.ToolStripMenuItem15.Size = New System.Drawing.Size(106, 22)
        Me.ToolStripMenuItem15.Text = "再接続"
        '
        'ToolStripSeparator16
        '
        Me.ToolStripSeparator16.Name = "ToolStripSeparator16"
        Me.ToolStripSeparator16.Size = New System.Drawing.Size(103, 6)
        '
        'ToolStripMenuItem16_Check1
        '
        Me.ToolStripMenuItem16_Check1.Name = "ToolStripMenuItem16_Check1"
        Me.ToolStripMenuItem16_Check1.Size = New System.Drawing.Size(106, 22)
        Me.ToolStripMenuItem16_Check1.Text = "品名"
        '
        'ToolStripMenuItem16_Check2
        '
        Me.ToolStripMenuItem16_Check2.Name = "ToolStripMenuItem16_Check2"
        Me.ToolStripMenuItem16_Check2.Size = New System.Drawing.Size(106, 22)
        Me.ToolStripMenuItem16_Check2.Text = "下限値"
        '
        'ToolStripMenuItem16_Check3
        '
        Me.ToolStripMenuItem16_Check3.Name = "ToolStripMenuItem16_Check3"
        Me.ToolStripMenuItem16_Check3.Size = New System.Drawing.Size(106, 22)
        Me.ToolStripMenuItem16_Check3.Text = "上限値"
        '
        'ContextMenuStrip17
        '
        Me.ContextMenuStrip17.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem16, Me.ToolStripSeparator17, Me.ToolStripMenuItem17_Check1, Me.ToolStripMenuItem17_Check2, Me.ToolStripMenuItem17_Check3})
        Me.ContextMenuStrip17.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip17.ShowCheckMargin = True
        Me.ContextMenuStrip17.ShowImageMargin = False
        Me.ContextMenuStrip17.Size = New System.Drawing.Size(107, 98)
        '
        'ToolStripMenuItem16
        '
        Me.ToolStripMenuItem16.Name = "ToolStripMenuItem16"
        Me.ToolStripMenuItem16.Size = New System.Drawing.Size(106, 22)
        Me.ToolStripMenuItem16.Text = "再接続"
        '
        'ToolStripSeparator17
        '
        Me.ToolStripSeparator17.Name = "ToolStripSeparator17"
        Me.ToolStripSeparator17.Size = New System.Drawing.Size(103, 6)
        '
        'ToolStripMenuItem17_Check1
        '
        Me.ToolStripMenuItem17_Check1.Name = "ToolStripMenuItem17_Check1"
        Me.ToolStripMenuItem17_Check1.Size = New System.Drawing.Size(106, 22)
        Me.ToolStripMenuItem17_Check1.Text = "品名"
        '
        'ToolStripMenuItem17_Check2
        '
        Me.ToolStripMenuItem17_Check2.Name = "ToolStripMenuItem17_Check2"
        Me.ToolStripMenuItem17_Check2.Size = New System.Drawing.Size(106, 22)
        Me.ToolStripMenuItem17_Check2.Text = "下限値"
        '
        'ToolStripMenuItem17_Check3
        '
        Me.ToolStripMenuItem17_Check3.Name = "ToolStripMenuItem17_Check3"
        Me.ToolStripMenuItem17_Check3.Size = New System.Drawing.Size(106, 22)
        Me.ToolStripMenuItem17_Check3.Text = "上限値"
        '
        'ContextMenuStrip18
        '
        Me.ContextMenuStrip18.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem17, Me.ToolStripSeparator18, Me.ToolStripMenuItem18_Check1, Me.ToolStripMenuItem18_Check2, Me.ToolStripMenuItem18_Check3})
        Me.ContextMenuStrip18.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip18.ShowCheckMargin = True
        Me.ContextMenuStrip18.ShowImageMargin = False
        Me.ContextMenuStrip18.Size = New System.Drawing.Size(107, 98)
        '
        'ToolStripMenuItem17
        '
        Me.ToolStripMenuItem17.Name = "ToolStripMenuItem17"
        Me.ToolStripMenuItem17.Size = New System.Drawing.Size(106, 22)
        Me.ToolStripMenuItem17.Text = "再接続"
        '
        'ToolStripSeparator18
        '
        Me.ToolStripSeparator18.Name = "ToolStripSeparator18"
        Me.ToolStripSeparator18.Size = New System.Drawing.Size(103, 6)
        '
        'ToolStripMenuItem18_Check1
        '
        Me.ToolStripMenuItem18_Check1.Name = "ToolStripMenuItem18_Check1"
        Me.ToolStripMenuItem18_Check1.Size = New System.Drawing.Size(106, 22)
        Me.ToolStripMenuItem18_Check1.Text = "品名"
        '
        'ToolStripMenuItem18_Check2
        '
        Me.ToolStripMenuItem18_Check2.Name = "ToolStripMenuItem18_Check2"
        Me.ToolStripMenuItem18_Check2.Size = New System.Drawing.Size(106, 22)
        Me.ToolStripMenuItem18_Check2.Text = "下限値"
        '
        'ToolStripMenuItem18_Check3
        '
        Me.ToolStripMenuItem18_Check3.Name = "ToolStripMenuItem18_Check3"
        Me.ToolStripMenuItem18_Check3.Size = New System.Drawing.Size(106, 22)
        Me.ToolStripMenuItem18_Check3.Text = "上限値"
        '
        'ContextMenuStrip19
        '
        Me.ContextMenuStrip19.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem18, Me.ToolStripSeparator19, Me.ToolStripMenuItem19_Check1, Me.ToolStripMenuItem19_Check2, Me.ToolStripMenuItem19_Check3})
        Me.ContextMenuStrip19.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip19.ShowCheckMargin = True
        Me.ContextMenuStrip19.ShowImageMargin = False
        Me.ContextMenuStrip19.Size = New System.Drawing.Size(107, 98)
        '
        'ToolStripMenuItem18
        '
        Me.ToolStripMenuItem18.Name = "ToolStripMenuItem18"
        Me.ToolStripMenuItem18.Size = New System.Drawing.Size(106, 22)
        Me.ToolStripMenuItem18.Text = "再接続"
        '
        'ToolStripSeparator19
        '
        Me.ToolStripSeparator19.Name = "ToolStripSeparator19"
        Me.ToolStripSeparator19.Size = New System.Drawing.Size(103, 6)
        '
        'ToolStripMenuItem19_Check1
        '
        Me.ToolStripMenuItem19_Check1.Name = "ToolStripMenuItem19_Check1"
        Me.ToolStripMenuItem19_Check1.Size = New System.Drawing.Size(106, 22)
        Me.ToolStripMenuItem19_Check1.Text = "品名"
        '
        'ToolStripMenuItem19_Check2
        '
        Me.ToolStripMenuItem19_Check2.Name = "ToolStripMenuItem19_Check2"
        Me.ToolStripMenuItem19_Check2.Size = New System.Drawing.Size(106, 22)
        Me.ToolStripMenuItem19_Check2.Text = "下限値"
        '
        'ToolStripMenuItem19_Check3
        '
        Me.ToolStripMenuItem19_Check3.Name = "ToolStripMenuItem19_Check3"
        Me.ToolStripMenuItem19_Check3.Size = New System.Drawing.Size(106, 22)
        Me.ToolStripMenuItem19_Check3.Text = "上限値"
        '
        'ContextMenuStrip20
        '
        Me.ContextMenuStrip20.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem19, Me.ToolStripSeparator20, Me.ToolStripMenuItem20_Check1, Me.ToolStripMenuItem20_Check2, Me.ToolStripMenuItem20_Check3})
        Me.ContextMenuStrip20.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip20.ShowCheckMargin = True
        Me.ContextMenuStrip20.ShowImageMargin = False
        Me.ContextMenuStrip20.Size = New System.Drawing.Size(107, 98)
        '
        'ToolStripMenuItem19
        '
        Me.ToolStripMenuItem19.Name = "ToolStripMenuItem19"
        Me.ToolStripMenuItem19.Size = New System.Drawing.Size(106, 22)
        Me.ToolStripMenuItem19.Text = "再接続"
        '
        'ToolStripSeparator20
        '
        Me.ToolStripSeparator20.Name = "ToolStripSeparator20"
        Me.ToolStripSeparator20.Size = New System.Drawing.Size(103, 6)
        '
        'ToolStripMenuItem20_Check1
        '
        Me.ToolStripMenuItem20_Check1.Name = "ToolStripMenuItem20_Check1"
        Me.ToolStripMenuItem20_Check1.Size = New System.Drawing.Size(106, 22)
        Me.ToolStripMenuItem20_Check1.Text = "品名"
        '
        'ToolStripMenuItem20_Check2
        '
        Me.ToolStripMenuItem20_Check2.Name = "ToolStripMenuItem20_Check2"
        Me.ToolStripMenuItem20_Check2.Size = New System.Drawing.Size(106, 22)
        Me.ToolStripMenuItem20_Check2.Text = "下限値"
        '
        'ToolStripMenuItem20_Check3
        '
        Me.ToolStripMenuItem20_Check3.Name = "ToolStripMenuItem20_Check3"
        Me.ToolStripMenuItem20_Check3.Size = New System.Drawing.Size(106, 22)
        Me.ToolStripMenuItem20_Check3.Text = "上限値"
        '
        'ContextMenuStrip21
        '
        Me.ContextMenuStrip21.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem20, Me.ToolStripSeparator21, Me.ToolStripMenuItem21_Check1, Me.ToolStripMenuItem21_Check2, Me.ToolStripMenuItem21_Check3})
        Me.ContextMenuStrip21.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip21.ShowCheckMargin = True
        Me.ContextMenuStrip21.ShowImageMargin = False
        Me.ContextMenuStrip21.Size = New System.Drawing.Size(107, 98)
        '
        'ToolStripMenuItem20
        '
        Me.ToolStripMenuItem20.Name = "ToolStripMenuItem20"
        Me.ToolStripMenuItem20.Size = New System.Drawing.Size(106, 22)
        Me.ToolStripMenuItem20.Text = "再接続"
        '
        'ToolStripSeparator21
        '
        Me.ToolStripSeparator21.Name = "ToolStripSeparator21"
        Me.ToolStripSeparator21.Size = New System.Drawing.Size(103, 6)
        '
        'ToolStripMenuItem21_Check1
        '
        Me.ToolStripMenuItem21_Check1.Name = "ToolStripMenuItem21_Check1"
        Me.ToolStripMenuItem21_Check1.Size = New System.Drawing.Size(106, 22)
        Me.ToolStripMenuItem21_Check1.Text = "品名"
        '
        'ToolStripMenuItem21_Check2
        '
        Me.ToolStripMenuItem21_Check2.Name = "ToolStripMenuItem21_Check2"
        Me.ToolStripMenuItem21_Check2.Size = New System.Drawing.Size(106, 22)
        Me.ToolStripMenuItem21_Check2.Text = "下限値"
        '
        'ToolStripMenuItem21_Check3
        '
        Me.ToolStripMenuItem21_Check3.Name = "ToolStripMenuItem21_Check3"
        Me.ToolStripMenuItem21_Check3.Size = New System.Drawing.Size(106, 22)
        Me.ToolStripMenuItem21_Check3.Text = "上限値"
        '
        'ContextMenuStrip22
        '
        Me.ContextMenuStrip22.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem21, Me.ToolStripSeparator22, Me.ToolStripMenuItem22_Check1, Me.ToolStripMenuItem22_Check2, Me.ToolStripMenuItem22_Check3})
        Me.ContextMenuStrip22.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip22.ShowCheckMargin = True
        Me.ContextMenuStrip22.ShowImageMargin = False
        Me.ContextMenuStrip22.Size = New System.Drawing.Size(107, 98)
        '
        'ToolStripMenuItem21
        '
        Me.ToolStripMenuItem21.Name = "ToolStripMenuItem21"
        Me.ToolStripMenuItem21.Size = New System.Drawing.Size(106, 22)
        Me.ToolStripMenuItem21.Text = "再接続"
        '
        'ToolStripSeparator22
        '
        Me.ToolStripSeparator22.Name = "ToolStripSeparator22"
        Me.ToolStripSeparator22.Size = New System.Drawing.Size(103, 6)
        '
        'ToolStripMenuItem22_Check1
        '
        Me.ToolStripMenuItem22_Check1.Name = "ToolStripMenuItem22_Check1"
        Me.ToolStripMenuItem22_Check1.Size = New System.Drawing.Size(106, 22)
        Me.ToolStripMenuItem22_Check1.Text = "品名"
        '
        'ToolStripMenuItem22_Check2
        '
        Me.ToolStripMenuItem22_Check2.Name = "ToolStripMenuItem22_Check2"
        Me.ToolStripMenuItem22_Check2.Size = New System.Drawing.Size(106, 22)
        Me.ToolStripMenuItem22_Check2.Text = "下限値"
        '
        'ToolStripMenuItem22_Check3
        '
        Me.ToolStripMenuItem22_Check3.Name = "ToolStripMenuItem22_Check3"
        Me.ToolStripMenuItem22_Check3.Size = New System.Drawing.Size(106, 22)
        Me.ToolStripMenuItem22_Check3.Text = "上限値"
        '
        'ContextMenuStrip23
        '
        Me.ContextMenuStrip23.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem22, Me.ToolStripSeparator23, Me.ToolStripMenuItem23_Check1, Me.ToolStripMenuItem23_Check2, Me.ToolStripMenuItem23_Check3})
        Me.ContextMenuStrip23.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip23.ShowCheckMargin = True
        Me.ContextMenuStrip23.ShowImageMargin = False
        Me.ContextMenuStrip23.Size = New System.Drawing.Size(107, 98)
        '
        'ToolStripMenuItem22
        '
        Me.ToolStripMenuItem22.Name = "ToolStripMenuItem22"
        Me.ToolStripMenuItem22.Size = New System.Drawing.Size(106, 22)
        Me.ToolStripMenuItem22.Text = "再接続"
        '
        'ToolStripSeparator23
        '
        Me.ToolStripSeparator23.Name = "ToolStripSeparator23"
        Me.ToolStripSeparator23.Size = New System.Drawing.Size(103, 6)
        '
        'ToolStripMenuItem23_Check1
        '
        Me.ToolStripMenuItem23_Check1.Name = "ToolStripMenuItem23_Check1"
        Me.ToolStripMenuItem23_Check1.Size = New System.Drawing.Size(106, 22)
        Me.ToolStripMenuItem23_Check1.Text = "品名"
        '
        'ToolStripMenuItem23_Check2
        '
        Me.ToolStripMenuItem23_Check2.Name = "ToolStripMenuItem23_Check2"
        Me.ToolStripMenuItem23_Check2.Size = New System.Drawing.Size(106, 22)
        Me.ToolStripMenuItem23_Check2.Text = "下限値"
        '
        'ToolStripMenuItem23_Check3
        '
        Me.ToolStripMenuItem23_Check3.Name = "ToolStripMenuItem23_Check3"
        Me.ToolStripMenuItem23_Check3.Size = New System.Drawing.Size(106, 22)
        Me.ToolStripMenuItem23_Check3.Text = "上限値"
        '
        'ContextMenuStrip24
        '
        Me.ContextMenuStrip24.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem23, Me.ToolStripSeparator24, Me.ToolStripMenuItem24_Check1, Me.ToolStripMenuItem24_Check2, Me.ToolStripMenuItem24_Check3})
        Me.ContextMenuStrip24.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip24.ShowCheckMargin = True
        Me.ContextMenuStrip24.ShowImageMargin = False
        Me.ContextMenuStrip24.Size = New System.Drawing.Size(107, 98)
        '
        'ToolStripMenuItem23
        '
        Me.ToolStripMenuItem23.Name = "ToolStripMenuItem23"
        Me.ToolStripMenuItem23.Size = New System.Drawing.Size(106, 22)
        Me.ToolStripMenuItem23.Text = "再接続"
        '
        'ToolStripSeparator24
        '
        Me.ToolStripSeparator24.Name = "ToolStripSeparator24"
        Me.ToolStripSeparator24.Size = New System.Drawing.Size(103, 6)
        '
        'ToolStripMenuItem24_Check1
        '
        Me.ToolStripMenuItem24_Check1.Name = "ToolStripMenuItem24_Check1"
        Me.ToolStripMenuItem24_Check1.Size = New System.Drawing.Size(106, 22)
        Me.ToolStripMenuItem24_Check1.Text = "品名"
        '
        'ToolStripMenuItem24_Check2
        '
        Me.ToolStripMenuItem24_Check2.Name = "ToolStripMenuItem24_Check2"
        Me.ToolStripMenuItem24_Check2.Size = New System.Drawing.Size(106, 22)
        Me.ToolStripMenuItem24_Check2.Text = "下限値"
        '
        'ToolStripMenuItem24_Check3
        '
        Me.ToolStripMenuItem24_Check3.Name = "ToolStripMenuItem24_Check3"
        Me.ToolStripMenuItem24_Check3.Size = New System.Drawing.Size(106, 22)
        Me.ToolStripMenuItem24_Check3.Text = "上限値"
        '
        'ContextMenuStrip25
        '
        Me.ContextMenuStrip25.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem24, Me.ToolStripSeparator25, Me.ToolStripMenuItem25_Check1, Me.ToolStripMenuItem25_Check2, Me.ToolStripMenuItem25_Check3})
        Me.ContextMenuStrip25.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip25.ShowCheckMargin = True
        Me.ContextMenuStrip25.ShowImageMargin = False
        Me.ContextMenuStrip25.Size = New System.Drawing.Size(107, 98)
        '
        'ToolStripMenuItem24
        '
        Me.ToolStripMenuItem24.Name = "ToolStripMenuItem24"
        Me.ToolStripMenuItem24.Size = New System.Drawing.Size(106, 22)
        Me.ToolStripMenuItem24.Text = "再接続"
        '
        'ToolStripSeparator25
        '
        Me.ToolStripSeparator25.Name = "ToolStripSeparator25"
        Me.ToolStripSeparator25.Size = New System.Drawing.Size(103, 6)
        '
        'ToolStripMenuItem25_Check1
        '
        Me.ToolStripMenuItem25_Check1.Name = "ToolStripMenuItem25_Check1"
        Me.ToolStripMenuItem25_Check1.Size = New System.Drawing.Size(106, 22)
        Me.ToolStripMenuItem25_Check1.Text = "品名"
        '
        'ToolStripMenuItem25_Check2
        '
        Me.ToolStripMenuItem25_Check2.Name = "ToolStripMenuItem25_Check2"
        Me.ToolStripMenuItem25_Check2.Size = New System.Drawing.Size(106, 22)
        Me.ToolStripMenuItem25_Check2.Text = "下限値"
        '
        'ToolStripMenuItem25_Check3
        '
        Me.ToolStripMenuItem25_Check3.Name = "ToolStripMenuItem25_Check3"
        Me.ToolStripMenuItem25_Check3.Size = New System.Drawing.Size(106, 22)
        Me.ToolStripMenuItem25_Check3.Text = "上限値"
        '
        'ContextMenuStrip26
        '
        Me.ContextMenuStrip26.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem25, Me.ToolStripSeparator26, Me.ToolStripMenuItem26_Check1, Me.ToolStripMenuItem26_Check2, Me.ToolStripMenuItem26_Check3})
        Me.ContextMenuStrip26.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip26.ShowCheckMargin = True
        Me.ContextMenuStrip26.ShowImageMargin = False
        Me.ContextMenuStrip26.Size = New System.Drawing.Size(107, 98)
        '
        'ToolStripMenuItem25
        '
        Me.ToolStripMenuItem25.Name = "ToolStripMenuItem25"
        Me.ToolStripMenuItem25.Size = New System.Drawing.Size(106, 22)
        Me.ToolStripMenuItem25.Text = "再接続"
        '
        'ToolStripSeparator26
        '
        Me.ToolStripSeparator26.Name = "ToolStripSeparator26"
        Me.ToolStripSeparator26.Size = New System.Drawing.Size(103, 6)
        '
        'ToolStripMenuItem26_Check1
        '
        Me.ToolStripMenuItem26_Check1.Name = "ToolStripMenuItem26_Check1"
        Me.ToolStripMenuItem26_Check1.Size = New System.Drawing.Size(106, 22)
        Me.ToolStripMenuItem26_Check1.Text = "品名"
        '
        'ToolStripMenuItem26_Check2
        '
        Me.ToolStripMenuItem26_Check2.Name = "ToolStripMenuItem26_Check2"
        Me.ToolStripMenuItem26_Check2.Size = New System.Drawing.Size(106, 22)
        Me.ToolStripMenuItem26_Check2.Text = "下限値"
        '
        'ToolStripMenuItem26_Check3
        '
        Me.ToolStripMenuItem26_Check3.Name = "ToolStripMenuItem26_Check3"
        Me.ToolStripMenuItem26_Check3.Size = New System.Drawing.Size(106, 22)
        Me.ToolStripMenuItem26_Check3.Text = "上限値"
        '
        'ContextMenuStrip27
        '
        Me.ContextMenuStrip27.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem26, Me.ToolStripSeparator27, Me.ToolStripMenuItem27_Check1, Me.ToolStripMenuItem27_Check2, Me.ToolStripMenuItem27_Check3})
        Me.ContextMenuStrip27.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip27.ShowCheckMargin = True
        Me.ContextMenuStrip27.ShowImageMargin = False
        Me.ContextMenuStrip27.Size = New System.Drawing.Size(107, 98)
        '
        'ToolStripMenuItem26
        '
        Me.ToolStripMenuItem26.Name = "ToolStripMenuItem26"
        Me.ToolStripMenuItem26.Size = New System.Drawing.Size(106, 22)
        Me.ToolStripMenuItem26.Text = "再接続"
        '
        'ToolStripSeparator27
        '
        Me.ToolStripSeparator27.Name = "ToolStripSeparator27"
        Me.ToolStripSeparator27.Size = New System.Drawing.Size(103, 6)
        '
        'ToolStripMenuItem27_Check1
        '
        Me.ToolStripMenuItem27_Check1.Name = "ToolStripMenuItem27_Check1"
        Me.ToolStripMenuItem27_Check1.Size = New System.Drawing.Size(106, 22)
        Me.ToolStripMenuItem27_Check1.Text = "品名"
        '
        'ToolStripMenuItem27_Check2
        '
        Me.ToolStripMenuItem27_Check2.Name = "ToolStripMenuItem27_Check2"
        Me.ToolStripMenuItem27_Check2.Size = New System.Drawing.Size(106, 22)
        Me.ToolStripMenuItem27_Check2.Text = "下限値"
        '
        'ToolStripMenuItem27_Check3
        '
        Me.ToolStripMenuItem27_Check3.Name = "ToolStripMenuItem27_Check3"
        Me.ToolStripMenuItem27_Check3.Size = New System.Drawing.Size(106, 22)
        Me.ToolStripMenuItem27_Check3.Text = "上限値"
        '
        'ContextMenuStrip28
        '
        Me.ContextMenuStrip28.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem27, Me.ToolStripSeparator28, Me.ToolStripMenuItem28_Check1, Me.ToolStripMenuItem28_Check2, Me.ToolStripMenuItem28_Check3})
        Me.ContextMenuStrip28.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip28.ShowCheckMargin = True
        Me.ContextMenuStrip28.ShowImageMargin = False
        Me.ContextMenuStrip28.Size = New System.Drawing.Size(107, 98)
        '
        'ToolStripMenuItem27
        '
        Me.ToolStripMenuItem27.Name = "ToolStripMenuItem27"
        Me.ToolStripMenuItem27.Size = New System.Drawing.Size(106, 22)
        Me.ToolStripMenuItem27.Text = "再接続"
        '
        'ToolStripSeparator28
        '
        Me.ToolStripSeparator28.Name = "ToolStripSeparator28"
        Me.ToolStripSeparator28.Size = New System.Drawing.Size(103, 6)
        '
        'ToolStripMenuItem28_Check1
        '
        Me.ToolStripMenuItem28_Check1.Name = "ToolStripMenuItem28_Check1"
        Me.ToolStripMenuItem28_Check1.Size = New System.Drawing.Size(106, 22)
        Me.ToolStripMenuItem28_Check1.Text = "品名"
        '
        'ToolStripMenuItem28_Check2
        '
        Me.ToolStripMenuItem28_Check2.Name = "ToolStripMenuItem28_Check2"
        Me.ToolStripMenuItem28_Check2.Size = New System.Drawing.Size(106, 22)
        Me.ToolStripMenuItem28_Check2.Text = "下限値"
        '
        'ToolStripMenuItem28_Check3
        '
        Me.ToolStripMenuItem28_Check3.Name = "ToolStripMenuItem28_Check3"
        Me.ToolStripMenuItem28_Check3.Size = New System.Drawing.Size(106, 22)
        Me.ToolStripMenuItem28_Check3.Text = "上限値"
        '
        'ContextMenuStrip29
        '
        Me.ContextMenuStrip29.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem28, Me.ToolStripSeparator29, Me.ToolStripMenuItem29_Check1, Me.ToolStripMenuItem29_Check2, Me.ToolStripMenuItem29_Check3})
        Me.ContextMenuStrip29.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip29.ShowCheckMargin = True
        Me.ContextMenuStrip29.ShowImageMargin = False
        Me.ContextMenuStrip29.Size = New System.Drawing.Size(107, 98)
        '
        'ToolStripMenuItem28
        '
        Me.ToolStripMenuItem28.Name = "ToolStripMenuItem28"
        Me.ToolStripMenuItem28.Size = New System.Drawing.Size(106, 22)
        Me.ToolStripMenuItem28.Text = "再接続"
        '
        'ToolStripSeparator29
        '
        Me.ToolStripSeparator29.Name = "ToolStripSeparator29"
        Me.ToolStripSeparator29.Size = New System.Drawing.Size(103, 6)
        '
        'ToolStripMenuItem29_Check1
        '
        Me.ToolStripMenuItem29_Check1.Name = "ToolStripMenuItem29_Check1"
        Me.ToolStripMenuItem29_Check1.Size = New System.Drawing.Size(106, 22)
        Me.ToolStripMenuItem29_Check1.Text = "品名"
        '
        'ToolStripMenuItem29_Check2
        '
        Me.ToolStripMenuItem29_Check2.Name = "ToolStripMenuItem29_Check2"
        Me.ToolStripMenuItem29_Check2.Size = New System.Drawing.Size(106, 22)
        Me.ToolStripMenuItem29_Check2.Text = "下限値"
        '
        'ToolStripMenuItem29_Check3
        '
        Me.ToolStripMenuItem29_Check3.Name = "ToolStripMenuItem29_Check3"
        Me.ToolStripMenuItem29_Check3.Size = New System.Drawing.Size(106, 22)
        Me.ToolStripMenuItem29_Check3.Text = "上限値"
        '
        'ContextMenuStrip30
        '
        Me.ContextMenuStrip30.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem29, Me.ToolStripSeparator30, Me.ToolStripMenuItem30_Check1, Me.ToolStripMenuItem30_Check2, Me.ToolStripMenuItem30_Check3})
        Me.ContextMenuStrip30.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip30.ShowCheckMargin = True
        Me.ContextMenuStrip30.ShowImageMargin = False
        Me.ContextMenuStrip30.Size = New System.Drawing.Size(107, 98)
        '
        'ToolStripMenuItem29
        '
        Me.ToolStripMenuItem29.Name = "ToolStripMenuItem29"
        Me.ToolStripMenuItem29.Size = New System.Drawing.Size(106, 22)
        Me.ToolStripMenuItem29.Text = "再接続"
        '
        'ToolStripSeparator30
        '
        Me.ToolStripSeparator30.Name = "ToolStripSeparator30"
        Me.ToolStripSeparator30.Size = New System.Drawing.Size(103, 6)
        '
        'ToolStripMenuItem30_Check1
        '
        Me.ToolStripMenuItem30_Check1.CheckOnClick = True
        Me.ToolStripMenuItem30_Check1.Name = "ToolStripMenuItem30_Check1"
        Me.ToolStripMenuItem30_Check1.Size = New System.Drawing.Size(106, 22)
        Me.ToolStripMenuItem30_Check1.Text = "品名"
        '
        'ToolStripMenuItem30_Check2
        '
        Me.ToolStripMenuItem30_Check2.CheckOnClick = True
        Me.ToolStripMenuItem30_Check2.Name = "ToolStripMenuItem30_Check2"
        Me.ToolStripMenuItem30_Check2.Size = New System.Drawing.Size(106, 22)
        Me.ToolStripMenuItem30_Check2.Text = "下限値"
        '
        'ToolStripMenuItem30_Check3
        '
        Me.ToolStripMenuItem30_Check3.CheckOnClick = True
        Me.ToolStripMenuItem30_Check3.Name = "ToolStripMenuItem30_Check3"
        Me.ToolStripMenuItem30_Check3.Size = New System.Drawing.Size(106, 22)
        Me.ToolStripMenuItem30_Check3.Text = "上限値"
        '
        'Timer再接続
        '
        Me.Timer再接続.Interval = 5000
        '
        'Image2
        '
        Me.Image2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Image2.Image = CType(resources.GetObject("Image2.Image"), System.Drawing.Image)
        Me.Image2.Location = New System.Drawing.Point(0, 24)
        Me.Image2.Name = "Image2"
        Me.Image2.Size = New System.Drawing.Size(167, 70)
        Me.Image2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Image2.TabIndex = 278
        Me.Image2.TabStop = False
        '
        'ProgressBar
        '
        Me.ProgressBar.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProgressBar.BackColor = System.Drawing.Color.White
        Me.ProgressBar.Location = New System.Drawing.Point(191, 665)
        Me.ProgressBar.Name = "ProgressBar"
        Me.ProgressBar.Size = New System.Drawing.Size(658, 27)
        Me.ProgressBar.TabIndex = 281
        '
        'LabelMes
        '
        Me.LabelMes.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LabelMes.AutoSize = True
        Me.LabelMes.BackColor = System.Drawing.Color.Transparent
        Me.LabelMes.Location = New System.Drawing.Point(189, 650)
        Me.LabelMes.Name = "LabelMes"
        Me.LabelMes.Size = New System.Drawing.Size(53, 12)
        Me.LabelMes.TabIndex = 280
        Me.LabelMes.Text = "LabelMes"
        '
        'Buttonグラフ
        '
        Me.Buttonグラフ.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(234, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.Buttonグラフ.Cursor = System.Windows.Forms.Cursors.Default
        Me.Buttonグラフ.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Buttonグラフ.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Buttonグラフ.Location = New System.Drawing.Point(23, 380)
        Me.Buttonグラフ.Name = "Buttonグラフ"
        Me.Buttonグラフ.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Buttonグラフ.Size = New System.Drawing.Size(121, 43)
        Me.Buttonグラフ.TabIndex = 3
        Me.Buttonグラフ.Text = "グラフ"
        Me.Buttonグラフ.UseVisualStyleBackColor = False
        '
        'ContextMenuStrip6
        '
        Me.ContextMenuStrip6.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem5, Me.ToolStripSeparator6, Me.ToolStripMenuItem6_Check1, Me.ToolStripMenuItem6_Check2, Me.ToolStripMenuItem6_Check3})
        Me.ContextMenuStrip6.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip6.ShowCheckMargin = True
        Me.ContextMenuStrip6.ShowImageMargin = False
        Me.ContextMenuStrip6.Size = New System.Drawing.Size(107, 98)
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(106, 22)
        Me.ToolStripMenuItem5.Text = "再接続"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(103, 6)
        '
        'ToolStripMenuItem6_Check1
        '
        Me.ToolStripMenuItem6_Check1.Name = "ToolStripMenuItem6_Check1"
        Me.ToolStripMenuItem6_Check1.Size = New System.Drawing.Size(106, 22)
        Me.ToolStripMenuItem6_Check1.Text = "品名"
        '
        'ToolStripMenuItem6_Check2
        '
        Me.ToolStripMenuItem6_Check2.Name = "ToolStripMenuItem6_Check2"
        Me.ToolStripMenuItem6_Check2.Size = New System.Drawing.Size(106, 22)
        Me.ToolStripMenuItem6_Check2.Text = "下限値"
        '
        'ToolStripMenuItem6_Check3
        '
        Me.ToolStripMenuItem6_Check3.Name = "ToolStripMenuItem6_Check3"
        Me.ToolStripMenuItem6_Check3.Size = New System.Drawing.Size(106, 22)
        Me.ToolStripMenuItem6_Check3.Text = "上限値"
        '
        'Cmd表示項目
        '
        Me.Cmd表示項目.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(234, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.Cmd表示項目.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Cmd表示項目.Location = New System.Drawing.Point(23, 260)
        Me.Cmd表示項目.Name = "Cmd表示項目"
        Me.Cmd表示項目.Size = New System.Drawing.Size(121, 42)
        Me.Cmd表示項目.TabIndex = 1
        Me.Cmd表示項目.Text = "表示・書出項目"
        Me.Cmd表示項目.UseVisualStyleBackColor = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(765, 24)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(251, 29)
        Me.PictureBox1.TabIndex = 282
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Visible = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Location = New System.Drawing.Point(204, 43)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(65, 30)
        Me.PictureBox2.TabIndex = 283
        Me.PictureBox2.TabStop = False
        Me.PictureBox2.Visible = False
        '
        'TimerRcv
        '
        Me.TimerRcv.Enabled = True
        Me.TimerRcv.Interval = 200
        '
        'TimerTimeOut
        '
        Me.TimerTimeOut.Interval = 5000
        '
        'MainMenu1
        '
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ファイル, Me.ヘルプ})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(1016, 24)
        Me.MainMenu1.TabIndex = 284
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
        Me.ヘルプ.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.セットアップガイドToolStripMenuItem, Me.取扱説明書, Me.バージョン情報})
        Me.ヘルプ.Name = "ヘルプ"
        Me.ヘルプ.Size = New System.Drawing.Size(62, 20)
        Me.ヘルプ.Text = "ヘルプ(&H)"
        '
        'セットアップガイドToolStripMenuItem
        '
        Me.セットアップガイドToolStripMenuItem.Name = "セットアップガイドToolStripMenuItem"
        Me.セットアップガイドToolStripMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.セットアップガイドToolStripMenuItem.Text = "セットアップガイドの参照(&S) ..."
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
        'TimerResend
        '
        Me.TimerResend.Interval = 5000
        '
        'cmd品種設定
        '
        Me.cmd品種設定.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(234, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.cmd品種設定.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmd品種設定.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmd品種設定.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmd品種設定.Location = New System.Drawing.Point(23, 560)
        Me.cmd品種設定.Name = "cmd品種設定"
        Me.cmd品種設定.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmd品種設定.Size = New System.Drawing.Size(121, 43)
        Me.cmd品種設定.TabIndex = 286
        Me.cmd品種設定.Text = "品種設定"
        Me.cmd品種設定.UseVisualStyleBackColor = False
        '
        '受信メイン
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(206, Byte), Integer), CType(CType(206, Byte), Integer), CType(CType(206, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1016, 711)
        Me.Controls.Add(Me.cmd品種設定)
        Me.Controls.Add(Me.MainMenu1)
        Me.Controls.Add(Me.Image2)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.ProgressBar)
        Me.Controls.Add(Me.LabelMes)
        Me.Controls.Add(Me.重量Label30)
        Me.Controls.Add(Me.重量Label29)
        Me.Controls.Add(Me.重量Label28)
        Me.Controls.Add(Me.重量Label27)
        Me.Controls.Add(Me.重量Label26)
        Me.Controls.Add(Me.名称Label30)
        Me.Controls.Add(Me.名称Label29)
        Me.Controls.Add(Me.名称Label28)
        Me.Controls.Add(Me.名称Label27)
        Me.Controls.Add(Me.名称Label26)
        Me.Controls.Add(Me.重量Label25)
        Me.Controls.Add(Me.重量Label24)
        Me.Controls.Add(Me.重量Label23)
        Me.Controls.Add(Me.重量Label22)
        Me.Controls.Add(Me.重量Label21)
        Me.Controls.Add(Me.名称Label25)
        Me.Controls.Add(Me.名称Label24)
        Me.Controls.Add(Me.名称Label23)
        Me.Controls.Add(Me.名称Label22)
        Me.Controls.Add(Me.名称Label21)
        Me.Controls.Add(Me.重量Label20)
        Me.Controls.Add(Me.重量Label19)
        Me.Controls.Add(Me.重量Label18)
        Me.Controls.Add(Me.重量Label17)
        Me.Controls.Add(Me.重量Label16)
        Me.Controls.Add(Me.名称Label20)
        Me.Controls.Add(Me.名称Label19)
        Me.Controls.Add(Me.名称Label18)
        Me.Controls.Add(Me.名称Label17)
        Me.Controls.Add(Me.名称Label16)
        Me.Controls.Add(Me.重量Label15)
        Me.Controls.Add(Me.重量Label14)
        Me.Controls.Add(Me.重量Label13)
        Me.Controls.Add(Me.重量Label12)
        Me.Controls.Add(Me.重量Label11)
        Me.Controls.Add(Me.名称Label15)
        Me.Controls.Add(Me.名称Label14)
        Me.Controls.Add(Me.名称Label13)
        Me.Controls.Add(Me.名称Label12)
        Me.Controls.Add(Me.名称Label11)
        Me.Controls.Add(Me.重量Label10)
        Me.Controls.Add(Me.重量Label9)
        Me.Controls.Add(Me.重量Label8)
        Me.Controls.Add(Me.重量Label7)
        Me.Controls.Add(Me.重量Label6)
        Me.Controls.Add(Me.名称Label10)
        Me.Controls.Add(Me.名称Label9)
        Me.Controls.Add(Me.名称Label8)
        Me.Controls.Add(Me.名称Label7)
        Me.Controls.Add(Me.名称Label6)
        Me.Controls.Add(Me.重量Label5)
        Me.Controls.Add(Me.重量Label4)
        Me.Controls.Add(Me.重量Label3)
        Me.Controls.Add(Me.重量Label2)
        Me.Controls.Add(Me.重量Label1)
        Me.Controls.Add(Me.名称Label5)
        Me.Controls.Add(Me.名称Label4)
        Me.Controls.Add(Me.名称Label3)
        Me.Controls.Add(Me.名称Label2)
        Me.Controls.Add(Me.名称Label1)
        Me.Controls.Add(Me.はかり5)
        Me.Controls.Add(Me.はかり4)
        Me.Controls.Add(Me.はかり3)
        Me.Controls.Add(Me.はかり2)
        Me.Controls.Add(Me.はかり1)
        Me.Controls.Add(Me.はかり10)
        Me.Controls.Add(Me.はかり9)
        Me.Controls.Add(Me.はかり8)
        Me.Controls.Add(Me.はかり7)
        Me.Controls.Add(Me.はかり6)
        Me.Controls.Add(Me.はかり15)
        Me.Controls.Add(Me.はかり14)
        Me.Controls.Add(Me.はかり13)
        Me.Controls.Add(Me.はかり12)
        Me.Controls.Add(Me.はかり11)
        Me.Controls.Add(Me.はかり20)
        Me.Controls.Add(Me.はかり19)
        Me.Controls.Add(Me.はかり18)
        Me.Controls.Add(Me.はかり17)
        Me.Controls.Add(Me.はかり16)
        Me.Controls.Add(Me.はかり25)
        Me.Controls.Add(Me.はかり24)
        Me.Controls.Add(Me.はかり23)
        Me.Controls.Add(Me.はかり22)
        Me.Controls.Add(Me.詳細)
        Me.Controls.Add(Me.はかり30)
        Me.Controls.Add(Me.はかり29)
        Me.Controls.Add(Me.はかり28)
        Me.Controls.Add(Me.はかり27)
        Me.Controls.Add(Me.はかり26)
        Me.Controls.Add(Me.はかり21)
        Me.Controls.Add(Me.Cmd終了)
        Me.Controls.Add(Me.Cmd設定)
        Me.Controls.Add(Me.CmdCSV書出)
        Me.Controls.Add(Me.Cmd通信設定)
        Me.Controls.Add(Me.Cmd通信開始中断)
        Me.Controls.Add(Me.Buttonグラフ)
        Me.Controls.Add(Me.Cmd表示項目)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(1024, 738)
        Me.Name = "受信メイン"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "DRAVEVIA-Z"
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ContextMenuStrip2.ResumeLayout(False)
        Me.ContextMenuStrip3.ResumeLayout(False)
        Me.ContextMenuStrip4.ResumeLayout(False)
        Me.ContextMenuStrip5.ResumeLayout(False)
        Me.ContextMenuStrip7.ResumeLayout(False)
        Me.ContextMenuStrip8.ResumeLayout(False)
        Me.ContextMenuStrip9.ResumeLayout(False)
        Me.ContextMenuStrip10.ResumeLayout(False)
        Me.ContextMenuStrip11.ResumeLayout(False)
        Me.ContextMenuStrip12.ResumeLayout(False)
        Me.ContextMenuStrip13.ResumeLayout(False)
        Me.ContextMenuStrip14.ResumeLayout(False)
        Me.ContextMenuStrip15.ResumeLayout(False)
        Me.ContextMenuStrip16.ResumeLayout(False)
        Me.ContextMenuStrip17.ResumeLayout(False)
        Me.ContextMenuStrip18.ResumeLayout(False)
        Me.ContextMenuStrip19.ResumeLayout(False)
        Me.ContextMenuStrip20.ResumeLayout(False)
        Me.ContextMenuStrip21.ResumeLayout(False)
        Me.ContextMenuStrip22.ResumeLayout(False)
        Me.ContextMenuStrip23.ResumeLayout(False)
        Me.ContextMenuStrip24.ResumeLayout(False)
        Me.ContextMenuStrip25.ResumeLayout(False)
        Me.ContextMenuStrip26.ResumeLayout(False)
        Me.ContextMenuStrip27.ResumeLayout(False)
        Me.ContextMenuStrip28.ResumeLayout(False)
        Me.ContextMenuStrip29.ResumeLayout(False)
        Me.ContextMenuStrip30.ResumeLayout(False)
        CType(Me.Image2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip6.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region

    Private components As System.ComponentModel.IContainer
    Friend WithEvents Timer問い合わせ As System.Windows.Forms.Timer
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Public WithEvents Cmd通信設定 As System.Windows.Forms.Button
    Public WithEvents CmdCSV書出 As System.Windows.Forms.Button
    Public WithEvents Cmd終了 As System.Windows.Forms.Button
    Public WithEvents Cmd設定 As System.Windows.Forms.Button
    Public WithEvents 詳細 As System.Windows.Forms.Button
    Public WithEvents Cmd通信開始中断 As System.Windows.Forms.Button
    Private WithEvents 重量Label30 As System.Windows.Forms.Label
    Private WithEvents 重量Label29 As System.Windows.Forms.Label
    Private WithEvents 重量Label28 As System.Windows.Forms.Label
    Private WithEvents 重量Label27 As System.Windows.Forms.Label
    Private WithEvents 重量Label26 As System.Windows.Forms.Label
    Private WithEvents 名称Label30 As System.Windows.Forms.Label
    Private WithEvents 名称Label29 As System.Windows.Forms.Label
    Private WithEvents 名称Label28 As System.Windows.Forms.Label
    Private WithEvents 名称Label27 As System.Windows.Forms.Label
    Private WithEvents 名称Label26 As System.Windows.Forms.Label
    Private WithEvents 重量Label25 As System.Windows.Forms.Label
    Private WithEvents 重量Label24 As System.Windows.Forms.Label
    Private WithEvents 重量Label23 As System.Windows.Forms.Label
    Private WithEvents 重量Label22 As System.Windows.Forms.Label
    Private WithEvents 重量Label21 As System.Windows.Forms.Label
    Private WithEvents 名称Label25 As System.Windows.Forms.Label
    Private WithEvents 名称Label24 As System.Windows.Forms.Label
    Private WithEvents 名称Label23 As System.Windows.Forms.Label
    Private WithEvents 名称Label22 As System.Windows.Forms.Label
    Private WithEvents 名称Label21 As System.Windows.Forms.Label
    Private WithEvents 重量Label20 As System.Windows.Forms.Label
    Private WithEvents 重量Label19 As System.Windows.Forms.Label
    Private WithEvents 重量Label18 As System.Windows.Forms.Label
    Private WithEvents 重量Label17 As System.Windows.Forms.Label
    Private WithEvents 重量Label16 As System.Windows.Forms.Label
    Private WithEvents 名称Label20 As System.Windows.Forms.Label
    Private WithEvents 名称Label19 As System.Windows.Forms.Label
    Private WithEvents 名称Label18 As System.Windows.Forms.Label
    Private WithEvents 名称Label17 As System.Windows.Forms.Label
    Private WithEvents 名称Label16 As System.Windows.Forms.Label
    Private WithEvents 重量Label15 As System.Windows.Forms.Label
    Private WithEvents 重量Label14 As System.Windows.Forms.Label
    Private WithEvents 重量Label13 As System.Windows.Forms.Label
    Private WithEvents 重量Label12 As System.Windows.Forms.Label
    Private WithEvents 重量Label11 As System.Windows.Forms.Label
    Private WithEvents 名称Label15 As System.Windows.Forms.Label
    Private WithEvents 名称Label14 As System.Windows.Forms.Label
    Private WithEvents 名称Label13 As System.Windows.Forms.Label
    Private WithEvents 名称Label12 As System.Windows.Forms.Label
    Private WithEvents 名称Label11 As System.Windows.Forms.Label
    Private WithEvents 重量Label10 As System.Windows.Forms.Label
    Private WithEvents 重量Label9 As System.Windows.Forms.Label
    Private WithEvents 重量Label8 As System.Windows.Forms.Label
    Private WithEvents 重量Label7 As System.Windows.Forms.Label
    Private WithEvents 重量Label6 As System.Windows.Forms.Label
    Private WithEvents 名称Label10 As System.Windows.Forms.Label
    Private WithEvents 名称Label9 As System.Windows.Forms.Label
    Private WithEvents 名称Label8 As System.Windows.Forms.Label
    Private WithEvents 名称Label7 As System.Windows.Forms.Label
    Private WithEvents 名称Label6 As System.Windows.Forms.Label
    Private WithEvents 重量Label5 As System.Windows.Forms.Label
    Private WithEvents 重量Label4 As System.Windows.Forms.Label
    Private WithEvents 重量Label3 As System.Windows.Forms.Label
    Private WithEvents 重量Label2 As System.Windows.Forms.Label
    Private WithEvents 重量Label1 As System.Windows.Forms.Label
    Private WithEvents 名称Label5 As System.Windows.Forms.Label
    Private WithEvents 名称Label4 As System.Windows.Forms.Label
    Private WithEvents 名称Label3 As System.Windows.Forms.Label
    Private WithEvents 名称Label2 As System.Windows.Forms.Label
    Private WithEvents 名称Label1 As System.Windows.Forms.Label
    Private WithEvents はかり1 As System.Windows.Forms.Label
    Private WithEvents はかり2 As System.Windows.Forms.Label
    Private WithEvents はかり3 As System.Windows.Forms.Label
    Private WithEvents はかり4 As System.Windows.Forms.Label
    Private WithEvents はかり5 As System.Windows.Forms.Label
    Private WithEvents はかり10 As System.Windows.Forms.Label
    Private WithEvents はかり9 As System.Windows.Forms.Label
    Private WithEvents はかり8 As System.Windows.Forms.Label
    Private WithEvents はかり7 As System.Windows.Forms.Label
    Private WithEvents はかり6 As System.Windows.Forms.Label
    Private WithEvents はかり15 As System.Windows.Forms.Label
    Private WithEvents はかり14 As System.Windows.Forms.Label
    Private WithEvents はかり13 As System.Windows.Forms.Label
    Private WithEvents はかり12 As System.Windows.Forms.Label
    Private WithEvents はかり11 As System.Windows.Forms.Label
    Private WithEvents はかり20 As System.Windows.Forms.Label
    Private WithEvents はかり19 As System.Windows.Forms.Label
    Private WithEvents はかり18 As System.Windows.Forms.Label
    Private WithEvents はかり17 As System.Windows.Forms.Label
    Private WithEvents はかり16 As System.Windows.Forms.Label
    Private WithEvents はかり25 As System.Windows.Forms.Label
    Private WithEvents はかり24 As System.Windows.Forms.Label
    Private WithEvents はかり23 As System.Windows.Forms.Label
    Private WithEvents はかり22 As System.Windows.Forms.Label
    Private WithEvents はかり21 As System.Windows.Forms.Label
    Private WithEvents はかり30 As System.Windows.Forms.Label
    Private WithEvents はかり29 As System.Windows.Forms.Label
    Private WithEvents はかり28 As System.Windows.Forms.Label
    Private WithEvents はかり27 As System.Windows.Forms.Label
    Private WithEvents はかり26 As System.Windows.Forms.Label
    Private WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Private WithEvents 再接続ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents ToolStripMenuItem1_Check1 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripMenuItem1_Check2 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripMenuItem1_Check3 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ContextMenuStrip2 As System.Windows.Forms.ContextMenuStrip
    Private WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents ToolStripMenuItem2_Check1 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripMenuItem2_Check2 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripMenuItem2_Check3 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ContextMenuStrip3 As System.Windows.Forms.ContextMenuStrip
    Private WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents ToolStripMenuItem3_Check1 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripMenuItem3_Check2 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripMenuItem3_Check3 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ContextMenuStrip4 As System.Windows.Forms.ContextMenuStrip
    Private WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents ToolStripMenuItem4_Check1 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripMenuItem4_Check2 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripMenuItem4_Check3 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ContextMenuStrip5 As System.Windows.Forms.ContextMenuStrip
    Private WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents ToolStripMenuItem5_Check1 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripMenuItem5_Check2 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripMenuItem5_Check3 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ContextMenuStrip7 As System.Windows.Forms.ContextMenuStrip
    Private WithEvents ToolStripMenuItem6 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents ToolStripMenuItem7_Check1 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripMenuItem7_Check2 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripMenuItem7_Check3 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ContextMenuStrip8 As System.Windows.Forms.ContextMenuStrip
    Private WithEvents ToolStripMenuItem7 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents ToolStripMenuItem8_Check1 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripMenuItem8_Check2 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripMenuItem8_Check3 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ContextMenuStrip9 As System.Windows.Forms.ContextMenuStrip
    Private WithEvents ToolStripMenuItem8 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents ToolStripMenuItem9_Check1 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripMenuItem9_Check2 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripMenuItem9_Check3 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ContextMenuStrip10 As System.Windows.Forms.ContextMenuStrip
    Private WithEvents ToolStripMenuItem9 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents ToolStripMenuItem10_Check1 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripMenuItem10_Check2 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripMenuItem10_Check3 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ContextMenuStrip11 As System.Windows.Forms.ContextMenuStrip
    Private WithEvents ToolStripMenuItem10 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents ToolStripMenuItem11_Check1 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripMenuItem11_Check2 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripMenuItem11_Check3 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ContextMenuStrip12 As System.Windows.Forms.ContextMenuStrip
    Private WithEvents ToolStripMenuItem11 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator12 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents ToolStripMenuItem12_Check1 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripMenuItem12_Check2 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripMenuItem12_Check3 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ContextMenuStrip13 As System.Windows.Forms.ContextMenuStrip
    Private WithEvents ToolStripMenuItem12 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator13 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents ToolStripMenuItem13_Check1 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripMenuItem13_Check2 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripMenuItem13_Check3 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ContextMenuStrip14 As System.Windows.Forms.ContextMenuStrip
    Private WithEvents ToolStripMenuItem13 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator14 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents ToolStripMenuItem14_Check1 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripMenuItem14_Check2 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripMenuItem14_Check3 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ContextMenuStrip15 As System.Windows.Forms.ContextMenuStrip
    Private WithEvents ToolStripMenuItem14 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator15 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents ToolStripMenuItem15_Check1 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripMenuItem15_Check2 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripMenuItem15_Check3 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ContextMenuStrip16 As System.Windows.Forms.ContextMenuStrip
    Private WithEvents ToolStripMenuItem15 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator16 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents ToolStripMenuItem16_Check1 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripMenuItem16_Check2 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripMenuItem16_Check3 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ContextMenuStrip17 As System.Windows.Forms.ContextMenuStrip
    Private WithEvents ToolStripMenuItem16 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator17 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents ToolStripMenuItem17_Check1 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripMenuItem17_Check2 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripMenuItem17_Check3 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ContextMenuStrip18 As System.Windows.Forms.ContextMenuStrip
    Private WithEvents ToolStripMenuItem17 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator18 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents ToolStripMenuItem18_Check1 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripMenuItem18_Check2 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripMenuItem18_Check3 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ContextMenuStrip19 As System.Windows.Forms.ContextMenuStrip
    Private WithEvents ToolStripMenuItem18 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator19 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents ToolStripMenuItem19_Check1 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripMenuItem19_Check2 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripMenuItem19_Check3 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ContextMenuStrip20 As System.Windows.Forms.ContextMenuStrip
    Private WithEvents ToolStripMenuItem19 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator20 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents ToolStripMenuItem20_Check1 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripMenuItem20_Check2 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripMenuItem20_Check3 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ContextMenuStrip21 As System.Windows.Forms.ContextMenuStrip
    Private WithEvents ToolStripMenuItem20 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator21 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents ToolStripMenuItem21_Check1 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripMenuItem21_Check2 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripMenuItem21_Check3 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ContextMenuStrip22 As System.Windows.Forms.ContextMenuStrip
    Private WithEvents ToolStripMenuItem21 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator22 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents ToolStripMenuItem22_Check1 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripMenuItem22_Check2 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripMenuItem22_Check3 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ContextMenuStrip23 As System.Windows.Forms.ContextMenuStrip
    Private WithEvents ToolStripMenuItem22 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator23 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents ToolStripMenuItem23_Check1 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripMenuItem23_Check2 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripMenuItem23_Check3 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ContextMenuStrip24 As System.Windows.Forms.ContextMenuStrip
    Private WithEvents ToolStripMenuItem23 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator24 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents ToolStripMenuItem24_Check1 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripMenuItem24_Check2 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripMenuItem24_Check3 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ContextMenuStrip25 As System.Windows.Forms.ContextMenuStrip
    Private WithEvents ToolStripMenuItem24 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator25 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents ToolStripMenuItem25_Check1 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripMenuItem25_Check2 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripMenuItem25_Check3 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ContextMenuStrip26 As System.Windows.Forms.ContextMenuStrip
    Private WithEvents ToolStripMenuItem25 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator26 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents ToolStripMenuItem26_Check1 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripMenuItem26_Check2 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripMenuItem26_Check3 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ContextMenuStrip27 As System.Windows.Forms.ContextMenuStrip
    Private WithEvents ToolStripMenuItem26 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator27 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents ToolStripMenuItem27_Check1 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripMenuItem27_Check2 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripMenuItem27_Check3 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ContextMenuStrip28 As System.Windows.Forms.ContextMenuStrip
    Private WithEvents ToolStripMenuItem27 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator28 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents ToolStripMenuItem28_Check1 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripMenuItem28_Check2 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripMenuItem28_Check3 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ContextMenuStrip29 As System.Windows.Forms.ContextMenuStrip
    Private WithEvents ToolStripMenuItem28 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator29 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents ToolStripMenuItem29_Check1 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripMenuItem29_Check2 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripMenuItem29_Check3 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ContextMenuStrip30 As System.Windows.Forms.ContextMenuStrip
    Private WithEvents ToolStripMenuItem29 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator30 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents ToolStripMenuItem30_Check1 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripMenuItem30_Check2 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripMenuItem30_Check3 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents Timer再接続 As System.Windows.Forms.Timer
    Private WithEvents Image2 As System.Windows.Forms.PictureBox
    Friend WithEvents ProgressBar As System.Windows.Forms.ProgressBar
    Friend WithEvents LabelMes As System.Windows.Forms.Label
    Private WithEvents Buttonグラフ As System.Windows.Forms.Button
    Private WithEvents ContextMenuStrip6 As System.Windows.Forms.ContextMenuStrip
    Private WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents ToolStripMenuItem6_Check1 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripMenuItem6_Check2 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripMenuItem6_Check3 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents TimerClose As System.Windows.Forms.Timer
    Private WithEvents Cmd表示項目 As System.Windows.Forms.Button
    Private WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Private WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Private WithEvents TimerRcv As System.Windows.Forms.Timer
    Friend WithEvents TimerTimeOut As System.Windows.Forms.Timer
    Private WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
    Private WithEvents ファイル As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents 終了 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ヘルプ As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents セットアップガイドToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents 取扱説明書 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents バージョン情報 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TimerResend As System.Windows.Forms.Timer
    Private WithEvents cmd品種設定 As System.Windows.Forms.Button

End Class
