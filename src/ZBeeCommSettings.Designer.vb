<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ZBee通信設定
    Inherits System.Windows.Forms.Form

    'Form は、コンポーネント一覧をクリーンアップするために dispose をオーバーライドします。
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ZBee通信設定))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ZBee用ポートCmb = New System.Windows.Forms.ComboBox()
        Me.通信はかり検索 = New System.Windows.Forms.Button()
        Me.選択はかり削除 = New System.Windows.Forms.Button()
        Me.キャンセル = New System.Windows.Forms.Button()
        Me.設定保存 = New System.Windows.Forms.Button()
        Me.リスト = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.メッセージ = New System.Windows.Forms.Label()
        Me.接続確認 = New System.Windows.Forms.Button()
        CType(Me.リスト, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(206, Byte), Integer), CType(CType(206, Byte), Integer), CType(CType(206, Byte), Integer))
        Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(99, 15)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "ZBee用ポート"
        '
        'ZBee用ポートCmb
        '
        Me.ZBee用ポートCmb.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ZBee用ポートCmb.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ZBee用ポートCmb.FormattingEnabled = True
        Me.ZBee用ポートCmb.Location = New System.Drawing.Point(138, 12)
        Me.ZBee用ポートCmb.Name = "ZBee用ポートCmb"
        Me.ZBee用ポートCmb.Size = New System.Drawing.Size(162, 23)
        Me.ZBee用ポートCmb.TabIndex = 0
        '
        '通信はかり検索
        '
        Me.通信はかり検索.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(234, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.通信はかり検索.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.通信はかり検索.Location = New System.Drawing.Point(12, 51)
        Me.通信はかり検索.Name = "通信はかり検索"
        Me.通信はかり検索.Size = New System.Drawing.Size(108, 37)
        Me.通信はかり検索.TabIndex = 1
        Me.通信はかり検索.Text = "はかり登録開始"
        Me.通信はかり検索.UseVisualStyleBackColor = False
        '
        '選択はかり削除
        '
        Me.選択はかり削除.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(234, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.選択はかり削除.Location = New System.Drawing.Point(12, 163)
        Me.選択はかり削除.Name = "選択はかり削除"
        Me.選択はかり削除.Size = New System.Drawing.Size(108, 37)
        Me.選択はかり削除.TabIndex = 3
        Me.選択はかり削除.Text = "選択はかり削除"
        Me.選択はかり削除.UseVisualStyleBackColor = False
        '
        'キャンセル
        '
        Me.キャンセル.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(234, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.キャンセル.Location = New System.Drawing.Point(12, 280)
        Me.キャンセル.Name = "キャンセル"
        Me.キャンセル.Size = New System.Drawing.Size(108, 37)
        Me.キャンセル.TabIndex = 5
        Me.キャンセル.Text = "キャンセル"
        Me.キャンセル.UseVisualStyleBackColor = False
        '
        '設定保存
        '
        Me.設定保存.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(234, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.設定保存.Location = New System.Drawing.Point(12, 237)
        Me.設定保存.Name = "設定保存"
        Me.設定保存.Size = New System.Drawing.Size(108, 37)
        Me.設定保存.TabIndex = 4
        Me.設定保存.Text = "設定"
        Me.設定保存.UseVisualStyleBackColor = False
        '
        'リスト
        '
        Me.リスト.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.リスト.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.None
        Me.リスト.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.リスト.ColumnInfo = resources.GetString("リスト.ColumnInfo")
        Me.リスト.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.リスト.Font = New System.Drawing.Font("MS UI Gothic", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.リスト.Location = New System.Drawing.Point(140, 44)
        Me.リスト.Name = "リスト"
        Me.リスト.Rows.Count = 1
        Me.リスト.Rows.DefaultSize = 19
        Me.リスト.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.リスト.Size = New System.Drawing.Size(728, 227)
        Me.リスト.StyleInfo = resources.GetString("リスト.StyleInfo")
        Me.リスト.TabIndex = 6
        '
        'メッセージ
        '
        Me.メッセージ.BackColor = System.Drawing.Color.FromArgb(CType(CType(206, Byte), Integer), CType(CType(206, Byte), Integer), CType(CType(206, Byte), Integer))
        Me.メッセージ.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.メッセージ.Location = New System.Drawing.Point(138, 295)
        Me.メッセージ.Name = "メッセージ"
        Me.メッセージ.Size = New System.Drawing.Size(471, 25)
        Me.メッセージ.TabIndex = 8
        Me.メッセージ.Text = "通信はかり検索中．．．"
        '
        '接続確認
        '
        Me.接続確認.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(234, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.接続確認.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.接続確認.Location = New System.Drawing.Point(12, 94)
        Me.接続確認.Name = "接続確認"
        Me.接続確認.Size = New System.Drawing.Size(108, 37)
        Me.接続確認.TabIndex = 2
        Me.接続確認.Text = "通信確認"
        Me.接続確認.UseVisualStyleBackColor = False
        '
        'ZBee通信設定
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(206, Byte), Integer), CType(CType(206, Byte), Integer), CType(CType(206, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(881, 338)
        Me.Controls.Add(Me.接続確認)
        Me.Controls.Add(Me.メッセージ)
        Me.Controls.Add(Me.リスト)
        Me.Controls.Add(Me.キャンセル)
        Me.Controls.Add(Me.設定保存)
        Me.Controls.Add(Me.選択はかり削除)
        Me.Controls.Add(Me.通信はかり検索)
        Me.Controls.Add(Me.ZBee用ポートCmb)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(1000, 363)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(635, 363)
        Me.Name = "ZBee通信設定"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "ZBee通信設定"
        CType(Me.リスト, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ZBee用ポートCmb As System.Windows.Forms.ComboBox
    Friend WithEvents 通信はかり検索 As System.Windows.Forms.Button
    Friend WithEvents 選択はかり削除 As System.Windows.Forms.Button
    Friend WithEvents キャンセル As System.Windows.Forms.Button
    Friend WithEvents 設定保存 As System.Windows.Forms.Button
    Friend WithEvents リスト As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents メッセージ As System.Windows.Forms.Label
    Friend WithEvents 接続確認 As System.Windows.Forms.Button
End Class
