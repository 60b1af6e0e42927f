<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_HinsyuMaster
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
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.txName = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnRegist = New System.Windows.Forms.Button
        Me.nudPoint = New System.Windows.Forms.NumericUpDown
        Me.nudUpper = New System.Windows.Forms.NumericUpDown
        Me.nudLower = New System.Windows.Forms.NumericUpDown
        Me.nudMNo = New System.Windows.Forms.NumericUpDown
        CType(Me.nudPoint, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudUpper, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLower, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudMNo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(39, 15)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "MNo."
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(12, 52)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(37, 15)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "品名"
        '
        'txName
        '
        Me.txName.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txName.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txName.Location = New System.Drawing.Point(72, 48)
        Me.txName.MaxLength = 50
        Me.txName.Name = "txName"
        Me.txName.Size = New System.Drawing.Size(200, 22)
        Me.txName.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(12, 88)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(52, 15)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "下限値"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.Location = New System.Drawing.Point(12, 124)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(52, 15)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "上限値"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.Location = New System.Drawing.Point(12, 160)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(52, 15)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "小数点"
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(234, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.btnCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnCancel.Location = New System.Drawing.Point(160, 200)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnCancel.Size = New System.Drawing.Size(100, 43)
        Me.btnCancel.TabIndex = 6
        Me.btnCancel.Text = "キャンセル"
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'btnRegist
        '
        Me.btnRegist.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(234, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.btnRegist.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnRegist.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnRegist.Location = New System.Drawing.Point(36, 200)
        Me.btnRegist.Name = "btnRegist"
        Me.btnRegist.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnRegist.Size = New System.Drawing.Size(100, 43)
        Me.btnRegist.TabIndex = 5
        Me.btnRegist.Text = "設定"
        Me.btnRegist.UseVisualStyleBackColor = False
        '
        'nudPoint
        '
        Me.nudPoint.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.nudPoint.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.nudPoint.Location = New System.Drawing.Point(72, 156)
        Me.nudPoint.Maximum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.nudPoint.Name = "nudPoint"
        Me.nudPoint.Size = New System.Drawing.Size(80, 22)
        Me.nudPoint.TabIndex = 4
        Me.nudPoint.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'nudUpper
        '
        Me.nudUpper.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.nudUpper.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.nudUpper.Location = New System.Drawing.Point(72, 120)
        Me.nudUpper.Maximum = New Decimal(New Integer() {999999, 0, 0, 0})
        Me.nudUpper.Name = "nudUpper"
        Me.nudUpper.Size = New System.Drawing.Size(80, 22)
        Me.nudUpper.TabIndex = 3
        Me.nudUpper.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'nudLower
        '
        Me.nudLower.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.nudLower.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.nudLower.Location = New System.Drawing.Point(72, 84)
        Me.nudLower.Maximum = New Decimal(New Integer() {999999, 0, 0, 0})
        Me.nudLower.Name = "nudLower"
        Me.nudLower.Size = New System.Drawing.Size(80, 22)
        Me.nudLower.TabIndex = 2
        Me.nudLower.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'nudMNo
        '
        Me.nudMNo.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.nudMNo.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.nudMNo.Location = New System.Drawing.Point(72, 12)
        Me.nudMNo.Maximum = New Decimal(New Integer() {999999, 0, 0, 0})
        Me.nudMNo.Name = "nudMNo"
        Me.nudMNo.Size = New System.Drawing.Size(80, 22)
        Me.nudMNo.TabIndex = 0
        Me.nudMNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Form_HinsyuMaster
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(206, Byte), Integer), CType(CType(206, Byte), Integer), CType(CType(206, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(292, 260)
        Me.Controls.Add(Me.nudMNo)
        Me.Controls.Add(Me.nudLower)
        Me.Controls.Add(Me.nudUpper)
        Me.Controls.Add(Me.nudPoint)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnRegist)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txName)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form_HinsyuMaster"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "マスタデータ設定"
        CType(Me.nudPoint, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudUpper, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLower, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudMNo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txName As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents btnCancel As System.Windows.Forms.Button
    Public WithEvents btnRegist As System.Windows.Forms.Button
    Friend WithEvents nudPoint As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudUpper As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudLower As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudMNo As System.Windows.Forms.NumericUpDown
End Class
