<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class 通信設定
#Region "Windows フォーム デザイナで必要です。"
    Inherits System.Windows.Forms.Form
#End Region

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

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(通信設定))
        Me.リスト = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.Bluetooth設定 = New System.Windows.Forms.Button
        Me.ZBee設定 = New System.Windows.Forms.Button
        Me.設定保存 = New System.Windows.Forms.Button
        Me.キャンセル = New System.Windows.Forms.Button
        Me.UpChange = New System.Windows.Forms.Button
        Me.DownChange = New System.Windows.Forms.Button
        CType(Me.リスト, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'リスト
        '
        Me.リスト.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.リスト.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.None
        Me.リスト.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.リスト.AutoResize = False
        Me.リスト.ColumnInfo = resources.GetString("リスト.ColumnInfo")
        Me.リスト.Font = New System.Drawing.Font("MS UI Gothic", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.リスト.Location = New System.Drawing.Point(32, 20)
        Me.リスト.Name = "リスト"
        Me.リスト.Rows.Count = 31
        Me.リスト.Rows.DefaultSize = 19
        Me.リスト.Rows.MaxSize = 31
        Me.リスト.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.リスト.Size = New System.Drawing.Size(606, 594)
        Me.リスト.StyleInfo = resources.GetString("リスト.StyleInfo")
        Me.リスト.TabIndex = 0
        '
        'Bluetooth設定
        '
        Me.Bluetooth設定.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(234, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.Bluetooth設定.Location = New System.Drawing.Point(32, 622)
        Me.Bluetooth設定.Name = "Bluetooth設定"
        Me.Bluetooth設定.Size = New System.Drawing.Size(140, 43)
        Me.Bluetooth設定.TabIndex = 3
        Me.Bluetooth設定.Text = "Bluetooth 設定"
        Me.Bluetooth設定.UseVisualStyleBackColor = False
        '
        'ZBee設定
        '
        Me.ZBee設定.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(234, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.ZBee設定.Location = New System.Drawing.Point(187, 622)
        Me.ZBee設定.Name = "ZBee設定"
        Me.ZBee設定.Size = New System.Drawing.Size(140, 43)
        Me.ZBee設定.TabIndex = 4
        Me.ZBee設定.Text = "ZBee 設定"
        Me.ZBee設定.UseVisualStyleBackColor = False
        '
        '設定保存
        '
        Me.設定保存.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(234, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.設定保存.Location = New System.Drawing.Point(342, 622)
        Me.設定保存.Name = "設定保存"
        Me.設定保存.Size = New System.Drawing.Size(140, 43)
        Me.設定保存.TabIndex = 5
        Me.設定保存.Text = "設定保存"
        Me.設定保存.UseVisualStyleBackColor = False
        '
        'キャンセル
        '
        Me.キャンセル.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(234, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.キャンセル.Location = New System.Drawing.Point(498, 622)
        Me.キャンセル.Name = "キャンセル"
        Me.キャンセル.Size = New System.Drawing.Size(140, 43)
        Me.キャンセル.TabIndex = 6
        Me.キャンセル.Text = "キャンセル"
        Me.キャンセル.UseVisualStyleBackColor = False
        '
        'UpChange
        '
        Me.UpChange.BackColor = System.Drawing.Color.FromArgb(CType(CType(33, Byte), Integer), CType(CType(71, Byte), Integer), CType(CType(105, Byte), Integer))
        Me.UpChange.Font = New System.Drawing.Font("MS UI Gothic", 31.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.UpChange.Image = CType(resources.GetObject("UpChange.Image"), System.Drawing.Image)
        Me.UpChange.Location = New System.Drawing.Point(651, 42)
        Me.UpChange.Name = "UpChange"
        Me.UpChange.Size = New System.Drawing.Size(44, 278)
        Me.UpChange.TabIndex = 1
        Me.UpChange.UseVisualStyleBackColor = False
        '
        'DownChange
        '
        Me.DownChange.BackColor = System.Drawing.Color.FromArgb(CType(CType(33, Byte), Integer), CType(CType(71, Byte), Integer), CType(CType(105, Byte), Integer))
        Me.DownChange.Font = New System.Drawing.Font("MS UI Gothic", 31.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.DownChange.Image = CType(resources.GetObject("DownChange.Image"), System.Drawing.Image)
        Me.DownChange.Location = New System.Drawing.Point(651, 337)
        Me.DownChange.Name = "DownChange"
        Me.DownChange.Size = New System.Drawing.Size(44, 277)
        Me.DownChange.TabIndex = 2
        Me.DownChange.UseVisualStyleBackColor = False
        '
        '通信設定
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(206, Byte), Integer), CType(CType(206, Byte), Integer), CType(CType(206, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(709, 677)
        Me.Controls.Add(Me.DownChange)
        Me.Controls.Add(Me.UpChange)
        Me.Controls.Add(Me.キャンセル)
        Me.Controls.Add(Me.設定保存)
        Me.Controls.Add(Me.ZBee設定)
        Me.Controls.Add(Me.Bluetooth設定)
        Me.Controls.Add(Me.リスト)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(725, 716)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(725, 716)
        Me.Name = "通信設定"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "通信設定"
        CType(Me.リスト, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents リスト As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents Bluetooth設定 As System.Windows.Forms.Button
    Friend WithEvents ZBee設定 As System.Windows.Forms.Button
    Friend WithEvents 設定保存 As System.Windows.Forms.Button
    Friend WithEvents キャンセル As System.Windows.Forms.Button
    Friend WithEvents UpChange As System.Windows.Forms.Button
    Friend WithEvents DownChange As System.Windows.Forms.Button
End Class
