<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class 表示項目選択
#Region "Windows フォーム デザイナで必要です。"
	Inherits System.Windows.Forms.Form
#End Region

	'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		Try
			If disposing Then
				If Not components Is Nothing Then
					components.Dispose()
				End If
			End If
		Finally
			MyBase.Dispose(disposing)
		End Try
	End Sub

	'Windows フォーム デザイナで必要です。
	Private components As System.ComponentModel.IContainer

	'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
	'Windows フォーム デザイナを使用して変更できます。  
	'コード エディタを使って変更しないでください。
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(表示項目選択))
		Me.ヘッダ追加 = New System.Windows.Forms.Button
		Me.選択ヘッダ削除 = New System.Windows.Forms.Button
		Me.キャンセル = New System.Windows.Forms.Button
		Me.設定保存 = New System.Windows.Forms.Button
		Me.List表示フィールド = New System.Windows.Forms.CheckedListBox
		Me.リスト = New C1.Win.C1FlexGrid.C1FlexGrid
		Me.Label1 = New System.Windows.Forms.Label
		Me.PictureBox1 = New System.Windows.Forms.PictureBox
		Me.PictureBox2 = New System.Windows.Forms.PictureBox
		CType(Me.リスト, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'ヘッダ追加
		'
		Me.ヘッダ追加.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(234, Byte), Integer), CType(CType(234, Byte), Integer))
		Me.ヘッダ追加.Location = New System.Drawing.Point(22, 305)
		Me.ヘッダ追加.Name = "ヘッダ追加"
		Me.ヘッダ追加.Size = New System.Drawing.Size(213, 54)
		Me.ヘッダ追加.TabIndex = 2
		Me.ヘッダ追加.Text = "ヘッダ追加"
		Me.ヘッダ追加.UseVisualStyleBackColor = False
		'
		'選択ヘッダ削除
		'
		Me.選択ヘッダ削除.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(234, Byte), Integer), CType(CType(234, Byte), Integer))
		Me.選択ヘッダ削除.Location = New System.Drawing.Point(22, 365)
		Me.選択ヘッダ削除.Name = "選択ヘッダ削除"
		Me.選択ヘッダ削除.Size = New System.Drawing.Size(213, 54)
		Me.選択ヘッダ削除.TabIndex = 3
		Me.選択ヘッダ削除.Text = "選択ヘッダ削除"
		Me.選択ヘッダ削除.UseVisualStyleBackColor = False
		'
		'キャンセル
		'
		Me.キャンセル.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(234, Byte), Integer), CType(CType(234, Byte), Integer))
		Me.キャンセル.Location = New System.Drawing.Point(22, 485)
		Me.キャンセル.Name = "キャンセル"
		Me.キャンセル.Size = New System.Drawing.Size(213, 54)
		Me.キャンセル.TabIndex = 5
		Me.キャンセル.Text = "キャンセル"
		Me.キャンセル.UseVisualStyleBackColor = False
		'
		'設定保存
		'
		Me.設定保存.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(234, Byte), Integer), CType(CType(234, Byte), Integer))
		Me.設定保存.Location = New System.Drawing.Point(22, 425)
		Me.設定保存.Name = "設定保存"
		Me.設定保存.Size = New System.Drawing.Size(213, 54)
		Me.設定保存.TabIndex = 4
		Me.設定保存.Text = "設定保存"
		Me.設定保存.UseVisualStyleBackColor = False
		'
		'List表示フィールド
		'
		Me.List表示フィールド.BackColor = System.Drawing.SystemColors.Window
		Me.List表示フィールド.Cursor = System.Windows.Forms.Cursors.Default
		Me.List表示フィールド.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.List表示フィールド.ForeColor = System.Drawing.SystemColors.WindowText
		Me.List表示フィールド.Location = New System.Drawing.Point(54, 53)
		Me.List表示フィールド.Name = "List表示フィールド"
		Me.List表示フィールド.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.List表示フィールド.Size = New System.Drawing.Size(145, 220)
		Me.List表示フィールド.TabIndex = 0
		'
		'リスト
		'
		Me.リスト.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
		Me.リスト.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
		Me.リスト.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
					Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.リスト.ColumnInfo = resources.GetString("リスト.ColumnInfo")
		Me.リスト.Font = New System.Drawing.Font("MS UI Gothic", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.リスト.Location = New System.Drawing.Point(251, 16)
		Me.リスト.Name = "リスト"
		Me.リスト.Rows.Count = 1
		Me.リスト.Rows.DefaultSize = 18
		Me.リスト.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
		Me.リスト.Size = New System.Drawing.Size(311, 450)
		Me.リスト.StyleInfo = resources.GetString("リスト.StyleInfo")
		Me.リスト.TabIndex = 1
		'
		'Label1
		'
		Me.Label1.AutoSize = True
		Me.Label1.Location = New System.Drawing.Point(20, 30)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(115, 12)
		Me.Label1.TabIndex = 6
		Me.Label1.Text = "計量データ以外の項目"
		'
		'PictureBox1
		'
		Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
		Me.PictureBox1.Location = New System.Drawing.Point(22, 19)
		Me.PictureBox1.Name = "PictureBox1"
		Me.PictureBox1.Size = New System.Drawing.Size(209, 4)
		Me.PictureBox1.TabIndex = 7
		Me.PictureBox1.TabStop = False
		'
		'PictureBox2
		'
		Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
		Me.PictureBox2.Location = New System.Drawing.Point(22, 287)
		Me.PictureBox2.Name = "PictureBox2"
		Me.PictureBox2.Size = New System.Drawing.Size(209, 4)
		Me.PictureBox2.TabIndex = 8
		Me.PictureBox2.TabStop = False
		'
		'表示項目選択
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(206, Byte), Integer), CType(CType(206, Byte), Integer), CType(CType(206, Byte), Integer))
		Me.ClientSize = New System.Drawing.Size(574, 478)
		Me.Controls.Add(Me.PictureBox2)
		Me.Controls.Add(Me.PictureBox1)
		Me.Controls.Add(Me.Label1)
		Me.Controls.Add(Me.List表示フィールド)
		Me.Controls.Add(Me.リスト)
		Me.Controls.Add(Me.キャンセル)
		Me.Controls.Add(Me.設定保存)
		Me.Controls.Add(Me.選択ヘッダ削除)
		Me.Controls.Add(Me.ヘッダ追加)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.MinimumSize = New System.Drawing.Size(582, 490)
		Me.Name = "表示項目選択"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "表示・書出項目選択"
		CType(Me.リスト, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
	Friend WithEvents ヘッダ追加 As System.Windows.Forms.Button
	Friend WithEvents 選択ヘッダ削除 As System.Windows.Forms.Button
	Friend WithEvents キャンセル As System.Windows.Forms.Button
	Friend WithEvents 設定保存 As System.Windows.Forms.Button
    Public WithEvents List表示フィールド As System.Windows.Forms.CheckedListBox
    Friend WithEvents リスト As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
End Class
