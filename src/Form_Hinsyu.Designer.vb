<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_Hinsyu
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

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_Hinsyu))
        Me.lstMaster = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.Label1 = New System.Windows.Forms.Label
        Me.lstHakari = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.Label2 = New System.Windows.Forms.Label
        Me.btnSend = New System.Windows.Forms.Button
        Me.btnClose = New System.Windows.Forms.Button
        Me.btnAdd = New System.Windows.Forms.Button
        Me.btnUpdate = New System.Windows.Forms.Button
        Me.btnDelete = New System.Windows.Forms.Button
        CType(Me.lstMaster, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lstHakari, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lstMaster
        '
        Me.lstMaster.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.lstMaster.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.None
        Me.lstMaster.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.lstMaster.AutoResize = False
        Me.lstMaster.ColumnInfo = resources.GetString("lstMaster.ColumnInfo")
        Me.lstMaster.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.lstMaster.Font = New System.Drawing.Font("MS UI Gothic", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lstMaster.Location = New System.Drawing.Point(8, 32)
        Me.lstMaster.Name = "lstMaster"
        Me.lstMaster.Rows.Count = 1
        Me.lstMaster.Rows.DefaultSize = 19
        Me.lstMaster.Rows.MaxSize = 100
        Me.lstMaster.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.lstMaster.Size = New System.Drawing.Size(480, 594)
        Me.lstMaster.StyleInfo = resources.GetString("lstMaster.StyleInfo")
        Me.lstMaster.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(8, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(86, 16)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "マスタデータ"
        '
        'lstHakari
        '
        Me.lstHakari.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.lstHakari.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.None
        Me.lstHakari.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.lstHakari.AutoResize = False
        Me.lstHakari.ColumnInfo = resources.GetString("lstHakari.ColumnInfo")
        Me.lstHakari.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.lstHakari.Font = New System.Drawing.Font("MS UI Gothic", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lstHakari.HighLight = C1.Win.C1FlexGrid.HighLightEnum.Never
        Me.lstHakari.Location = New System.Drawing.Point(496, 32)
        Me.lstHakari.Name = "lstHakari"
        Me.lstHakari.Rows.Count = 1
        Me.lstHakari.Rows.DefaultSize = 19
        Me.lstHakari.Rows.MaxSize = 31
        Me.lstHakari.Size = New System.Drawing.Size(516, 594)
        Me.lstHakari.StyleInfo = resources.GetString("lstHakari.StyleInfo")
        Me.lstHakari.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(496, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(48, 16)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "はかり"
        '
        'btnSend
        '
        Me.btnSend.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(234, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.btnSend.Location = New System.Drawing.Point(752, 636)
        Me.btnSend.Name = "btnSend"
        Me.btnSend.Size = New System.Drawing.Size(120, 43)
        Me.btnSend.TabIndex = 287
        Me.btnSend.Text = "送信"
        Me.btnSend.UseVisualStyleBackColor = False
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(234, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.btnClose.Location = New System.Drawing.Point(884, 636)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(120, 43)
        Me.btnClose.TabIndex = 288
        Me.btnClose.Text = "閉じる"
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'btnAdd
        '
        Me.btnAdd.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(234, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.btnAdd.Location = New System.Drawing.Point(8, 636)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(120, 43)
        Me.btnAdd.TabIndex = 289
        Me.btnAdd.Text = "追加"
        Me.btnAdd.UseVisualStyleBackColor = False
        '
        'btnUpdate
        '
        Me.btnUpdate.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(234, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.btnUpdate.Location = New System.Drawing.Point(140, 636)
        Me.btnUpdate.Name = "btnUpdate"
        Me.btnUpdate.Size = New System.Drawing.Size(120, 43)
        Me.btnUpdate.TabIndex = 290
        Me.btnUpdate.Text = "変更"
        Me.btnUpdate.UseVisualStyleBackColor = False
        '
        'btnDelete
        '
        Me.btnDelete.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(234, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.btnDelete.Location = New System.Drawing.Point(272, 636)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(120, 43)
        Me.btnDelete.TabIndex = 291
        Me.btnDelete.Text = "削除"
        Me.btnDelete.UseVisualStyleBackColor = False
        '
        'Form_Hinsyu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(206, Byte), Integer), CType(CType(206, Byte), Integer), CType(CType(206, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1018, 686)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.btnUpdate)
        Me.Controls.Add(Me.btnAdd)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnSend)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lstHakari)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lstMaster)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form_Hinsyu"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "品種設定"
        CType(Me.lstMaster, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lstHakari, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lstMaster As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lstHakari As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnSend As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents btnUpdate As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
End Class
