Partial Class Form_Hinsyu2
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナーは次のプロシージャを必要とします。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_Hinsyu2))
        Me.btnDelete = New System.Windows.Forms.Button
        Me.btnUpdate = New System.Windows.Forms.Button
        Me.btnAdd = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.lstMaster = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.tcHakari = New System.Windows.Forms.TabControl
        Me.tpHakari1 = New System.Windows.Forms.TabPage
        Me.lbHakari1 = New System.Windows.Forms.Label
        Me.lstHakari1 = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.tpHakari2 = New System.Windows.Forms.TabPage
        Me.lstHakari2 = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.lbHakari2 = New System.Windows.Forms.Label
        Me.tpHakari3 = New System.Windows.Forms.TabPage
        Me.lstHakari3 = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.lbHakari3 = New System.Windows.Forms.Label
        Me.tpHakari4 = New System.Windows.Forms.TabPage
        Me.lstHakari4 = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.lbHakari4 = New System.Windows.Forms.Label
        Me.tpHakari5 = New System.Windows.Forms.TabPage
        Me.lstHakari5 = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.lbHakari5 = New System.Windows.Forms.Label
        Me.tpHakari6 = New System.Windows.Forms.TabPage
        Me.lstHakari6 = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.lbHakari6 = New System.Windows.Forms.Label
        Me.tpHakari7 = New System.Windows.Forms.TabPage
        Me.lstHakari7 = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.lbHakari7 = New System.Windows.Forms.Label
        Me.tpHakari8 = New System.Windows.Forms.TabPage
        Me.lstHakari8 = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.lbHakari8 = New System.Windows.Forms.Label
        Me.tpHakari9 = New System.Windows.Forms.TabPage
        Me.lstHakari9 = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.lbHakari9 = New System.Windows.Forms.Label
        Me.tpHakari10 = New System.Windows.Forms.TabPage
        Me.lstHakari10 = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.lbHakari10 = New System.Windows.Forms.Label
        Me.tpHakari11 = New System.Windows.Forms.TabPage
        Me.lstHakari11 = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.lbHakari11 = New System.Windows.Forms.Label
        Me.tpHakari12 = New System.Windows.Forms.TabPage
        Me.lstHakari12 = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.lbHakari12 = New System.Windows.Forms.Label
        Me.tpHakari13 = New System.Windows.Forms.TabPage
        Me.lstHakari13 = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.lbHakari13 = New System.Windows.Forms.Label
        Me.tpHakari14 = New System.Windows.Forms.TabPage
        Me.lstHakari14 = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.lbHakari14 = New System.Windows.Forms.Label
        Me.tpHakari15 = New System.Windows.Forms.TabPage
        Me.lstHakari15 = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.lbHakari15 = New System.Windows.Forms.Label
        Me.tpHakari16 = New System.Windows.Forms.TabPage
        Me.lstHakari16 = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.lbHakari16 = New System.Windows.Forms.Label
        Me.tpHakari17 = New System.Windows.Forms.TabPage
        Me.lstHakari17 = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.lbHakari17 = New System.Windows.Forms.Label
        Me.tpHakari18 = New System.Windows.Forms.TabPage
        Me.lstHakari18 = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.lbHakari18 = New System.Windows.Forms.Label
        Me.tpHakari19 = New System.Windows.Forms.TabPage
        Me.lstHakari19 = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.lbHakari19 = New System.Windows.Forms.Label
        Me.tpHakari20 = New System.Windows.Forms.TabPage
        Me.lstHakari20 = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.lbHakari20 = New System.Windows.Forms.Label
        Me.tpHakari21 = New System.Windows.Forms.TabPage
        Me.lstHakari21 = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.lbHakari21 = New System.Windows.Forms.Label
        Me.tpHakari22 = New System.Windows.Forms.TabPage
        Me.lstHakari22 = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.lbHakari22 = New System.Windows.Forms.Label
        Me.tpHakari23 = New System.Windows.Forms.TabPage
        Me.lstHakari23 = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.lbHakari23 = New System.Windows.Forms.Label
        Me.tpHakari24 = New System.Windows.Forms.TabPage
        Me.lstHakari24 = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.lbHakari24 = New System.Windows.Forms.Label
        Me.tpHakari25 = New System.Windows.Forms.TabPage
        Me.lstHakari25 = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.lbHakari25 = New System.Windows.Forms.Label
        Me.tpHakari26 = New System.Windows.Forms.TabPage
        Me.lstHakari26 = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.lbHakari26 = New System.Windows.Forms.Label
        Me.tpHakari27 = New System.Windows.Forms.TabPage
        Me.lstHakari27 = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.lbHakari27 = New System.Windows.Forms.Label
        Me.tpHakari28 = New System.Windows.Forms.TabPage
        Me.lstHakari28 = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.lbHakari28 = New System.Windows.Forms.Label
        Me.tpHakari29 = New System.Windows.Forms.TabPage
        Me.lstHakari29 = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.lbHakari29 = New System.Windows.Forms.Label
        Me.tpHakari30 = New System.Windows.Forms.TabPage
        Me.lstHakari30 = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.lbHakari30 = New System.Windows.Forms.Label
        Me.btnClose = New System.Windows.Forms.Button
        Me.btnAllSend = New System.Windows.Forms.Button
        Me.btnSend = New System.Windows.Forms.Button
        Me.cmsHakari = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tsmiCopy = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiPaste = New System.Windows.Forms.ToolStripMenuItem
        CType(Me.lstMaster, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tcHakari.SuspendLayout()
        Me.tpHakari1.SuspendLayout()
        CType(Me.lstHakari1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpHakari2.SuspendLayout()
        CType(Me.lstHakari2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpHakari3.SuspendLayout()
        CType(Me.lstHakari3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpHakari4.SuspendLayout()
        CType(Me.lstHakari4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpHakari5.SuspendLayout()
        CType(Me.lstHakari5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpHakari6.SuspendLayout()
        CType(Me.lstHakari6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpHakari7.SuspendLayout()
        CType(Me.lstHakari7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpHakari8.SuspendLayout()
        CType(Me.lstHakari8, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpHakari9.SuspendLayout()
        CType(Me.lstHakari9, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpHakari10.SuspendLayout()
        CType(Me.lstHakari10, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpHakari11.SuspendLayout()
        CType(Me.lstHakari11, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpHakari12.SuspendLayout()
        CType(Me.lstHakari12, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpHakari13.SuspendLayout()
        CType(Me.lstHakari13, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpHakari14.SuspendLayout()
        CType(Me.lstHakari14, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpHakari15.SuspendLayout()
        CType(Me.lstHakari15, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpHakari16.SuspendLayout()
        CType(Me.lstHakari16, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpHakari17.SuspendLayout()
        CType(Me.lstHakari17, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpHakari18.SuspendLayout()
        CType(Me.lstHakari18, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpHakari19.SuspendLayout()
        CType(Me.lstHakari19, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpHakari20.SuspendLayout()
        CType(Me.lstHakari20, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpHakari21.SuspendLayout()
        CType(Me.lstHakari21, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpHakari22.SuspendLayout()
        CType(Me.lstHakari22, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpHakari23.SuspendLayout()
        CType(Me.lstHakari23, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpHakari24.SuspendLayout()
        CType(Me.lstHakari24, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpHakari25.SuspendLayout()
        CType(Me.lstHakari25, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpHakari26.SuspendLayout()
        CType(Me.lstHakari26, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpHakari27.SuspendLayout()
        CType(Me.lstHakari27, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpHakari28.SuspendLayout()
        CType(Me.lstHakari28, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpHakari29.SuspendLayout()
        CType(Me.lstHakari29, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpHakari30.SuspendLayout()
        CType(Me.lstHakari30, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmsHakari.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnDelete
        '
        Me.btnDelete.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(234, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.btnDelete.Location = New System.Drawing.Point(272, 636)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(120, 43)
        Me.btnDelete.TabIndex = 296
        Me.btnDelete.Text = "削除"
        Me.btnDelete.UseVisualStyleBackColor = False
        '
        'btnUpdate
        '
        Me.btnUpdate.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(234, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.btnUpdate.Location = New System.Drawing.Point(140, 636)
        Me.btnUpdate.Name = "btnUpdate"
        Me.btnUpdate.Size = New System.Drawing.Size(120, 43)
        Me.btnUpdate.TabIndex = 295
        Me.btnUpdate.Text = "変更"
        Me.btnUpdate.UseVisualStyleBackColor = False
        '
        'btnAdd
        '
        Me.btnAdd.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(234, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.btnAdd.Location = New System.Drawing.Point(8, 636)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(120, 43)
        Me.btnAdd.TabIndex = 294
        Me.btnAdd.Text = "追加"
        Me.btnAdd.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(8, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(86, 16)
        Me.Label1.TabIndex = 293
        Me.Label1.Text = "マスタデータ"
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
        Me.lstMaster.TabIndex = 292
        '
        'tcHakari
        '
        Me.tcHakari.AllowDrop = True
        Me.tcHakari.Controls.Add(Me.tpHakari1)
        Me.tcHakari.Controls.Add(Me.tpHakari2)
        Me.tcHakari.Controls.Add(Me.tpHakari3)
        Me.tcHakari.Controls.Add(Me.tpHakari4)
        Me.tcHakari.Controls.Add(Me.tpHakari5)
        Me.tcHakari.Controls.Add(Me.tpHakari6)
        Me.tcHakari.Controls.Add(Me.tpHakari7)
        Me.tcHakari.Controls.Add(Me.tpHakari8)
        Me.tcHakari.Controls.Add(Me.tpHakari9)
        Me.tcHakari.Controls.Add(Me.tpHakari10)
        Me.tcHakari.Controls.Add(Me.tpHakari11)
        Me.tcHakari.Controls.Add(Me.tpHakari12)
        Me.tcHakari.Controls.Add(Me.tpHakari13)
        Me.tcHakari.Controls.Add(Me.tpHakari14)
        Me.tcHakari.Controls.Add(Me.tpHakari15)
        Me.tcHakari.Controls.Add(Me.tpHakari16)
        Me.tcHakari.Controls.Add(Me.tpHakari17)
        Me.tcHakari.Controls.Add(Me.tpHakari18)
        Me.tcHakari.Controls.Add(Me.tpHakari19)
        Me.tcHakari.Controls.Add(Me.tpHakari20)
        Me.tcHakari.Controls.Add(Me.tpHakari21)
        Me.tcHakari.Controls.Add(Me.tpHakari22)
        Me.tcHakari.Controls.Add(Me.tpHakari23)
        Me.tcHakari.Controls.Add(Me.tpHakari24)
        Me.tcHakari.Controls.Add(Me.tpHakari25)
        Me.tcHakari.Controls.Add(Me.tpHakari26)
        Me.tcHakari.Controls.Add(Me.tpHakari27)
        Me.tcHakari.Controls.Add(Me.tpHakari28)
        Me.tcHakari.Controls.Add(Me.tpHakari29)
        Me.tcHakari.Controls.Add(Me.tpHakari30)
        Me.tcHakari.Location = New System.Drawing.Point(496, 12)
        Me.tcHakari.Name = "tcHakari"
        Me.tcHakari.SelectedIndex = 0
        Me.tcHakari.Size = New System.Drawing.Size(452, 612)
        Me.tcHakari.TabIndex = 297
        '
        'tpHakari1
        '
        Me.tpHakari1.AllowDrop = True
        Me.tpHakari1.BackColor = System.Drawing.SystemColors.Control
        Me.tpHakari1.Controls.Add(Me.lbHakari1)
        Me.tpHakari1.Controls.Add(Me.lstHakari1)
        Me.tpHakari1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.tpHakari1.Location = New System.Drawing.Point(4, 21)
        Me.tpHakari1.Name = "tpHakari1"
        Me.tpHakari1.Padding = New System.Windows.Forms.Padding(3)
        Me.tpHakari1.Size = New System.Drawing.Size(444, 587)
        Me.tpHakari1.TabIndex = 0
        Me.tpHakari1.Text = "はかり１"
        '
        'lbHakari1
        '
        Me.lbHakari1.AutoSize = True
        Me.lbHakari1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbHakari1.Location = New System.Drawing.Point(4, 8)
        Me.lbHakari1.Name = "lbHakari1"
        Me.lbHakari1.Size = New System.Drawing.Size(288, 15)
        Me.lbHakari1.TabIndex = 301
        Me.lbHakari1.Text = "はかり名称（ひょう量、目量、マルチファンクション）"
        '
        'lstHakari1
        '
        Me.lstHakari1.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.Rows
        Me.lstHakari1.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.None
        Me.lstHakari1.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.lstHakari1.AutoResize = False
        Me.lstHakari1.ColumnInfo = resources.GetString("lstHakari1.ColumnInfo")
        Me.lstHakari1.DropMode = C1.Win.C1FlexGrid.DropModeEnum.Manual
        Me.lstHakari1.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.lstHakari1.Font = New System.Drawing.Font("MS UI Gothic", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lstHakari1.HighLight = C1.Win.C1FlexGrid.HighLightEnum.Never
        Me.lstHakari1.Location = New System.Drawing.Point(4, 28)
        Me.lstHakari1.Name = "lstHakari1"
        Me.lstHakari1.Rows.Count = 100
        Me.lstHakari1.Rows.DefaultSize = 19
        Me.lstHakari1.Rows.MaxSize = 100
        Me.lstHakari1.Size = New System.Drawing.Size(436, 556)
        Me.lstHakari1.StyleInfo = resources.GetString("lstHakari1.StyleInfo")
        Me.lstHakari1.TabIndex = 298
        '
        'tpHakari2
        '
        Me.tpHakari2.AllowDrop = True
        Me.tpHakari2.Controls.Add(Me.lstHakari2)
        Me.tpHakari2.Controls.Add(Me.lbHakari2)
        Me.tpHakari2.Location = New System.Drawing.Point(4, 21)
        Me.tpHakari2.Name = "tpHakari2"
        Me.tpHakari2.Padding = New System.Windows.Forms.Padding(3)
        Me.tpHakari2.Size = New System.Drawing.Size(444, 587)
        Me.tpHakari2.TabIndex = 1
        Me.tpHakari2.Text = "はかり２"
        Me.tpHakari2.UseVisualStyleBackColor = True
        '
        'lstHakari2
        '
        Me.lstHakari2.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.Rows
        Me.lstHakari2.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.None
        Me.lstHakari2.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.lstHakari2.AutoResize = False
        Me.lstHakari2.ColumnInfo = resources.GetString("lstHakari2.ColumnInfo")
        Me.lstHakari2.DropMode = C1.Win.C1FlexGrid.DropModeEnum.Manual
        Me.lstHakari2.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.lstHakari2.Font = New System.Drawing.Font("MS UI Gothic", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lstHakari2.HighLight = C1.Win.C1FlexGrid.HighLightEnum.Never
        Me.lstHakari2.Location = New System.Drawing.Point(4, 28)
        Me.lstHakari2.Name = "lstHakari2"
        Me.lstHakari2.Rows.Count = 100
        Me.lstHakari2.Rows.DefaultSize = 19
        Me.lstHakari2.Rows.MaxSize = 100
        Me.lstHakari2.Size = New System.Drawing.Size(436, 556)
        Me.lstHakari2.StyleInfo = resources.GetString("lstHakari2.StyleInfo")
        Me.lstHakari2.TabIndex = 304
        '
        'lbHakari2
        '
        Me.lbHakari2.AutoSize = True
        Me.lbHakari2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbHakari2.Location = New System.Drawing.Point(4, 8)
        Me.lbHakari2.Name = "lbHakari2"
        Me.lbHakari2.Size = New System.Drawing.Size(288, 15)
        Me.lbHakari2.TabIndex = 303
        Me.lbHakari2.Text = "はかり名称（ひょう量、目量、マルチファンクション）"
        '
        'tpHakari3
        '
        Me.tpHakari3.AllowDrop = True
        Me.tpHakari3.Controls.Add(Me.lstHakari3)
        Me.tpHakari3.Controls.Add(Me.lbHakari3)
        Me.tpHakari3.Location = New System.Drawing.Point(4, 21)
        Me.tpHakari3.Name = "tpHakari3"
        Me.tpHakari3.Padding = New System.Windows.Forms.Padding(3)
        Me.tpHakari3.Size = New System.Drawing.Size(444, 587)
        Me.tpHakari3.TabIndex = 2
        Me.tpHakari3.Text = "はかり３"
        Me.tpHakari3.UseVisualStyleBackColor = True
        '
        'lstHakari3
        '
        Me.lstHakari3.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.Rows
        Me.lstHakari3.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.None
        Me.lstHakari3.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.lstHakari3.AutoResize = False
        Me.lstHakari3.ColumnInfo = resources.GetString("lstHakari3.ColumnInfo")
        Me.lstHakari3.DropMode = C1.Win.C1FlexGrid.DropModeEnum.Manual
        Me.lstHakari3.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.lstHakari3.Font = New System.Drawing.Font("MS UI Gothic", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lstHakari3.HighLight = C1.Win.C1FlexGrid.HighLightEnum.Never
        Me.lstHakari3.Location = New System.Drawing.Point(4, 28)
        Me.lstHakari3.Name = "lstHakari3"
        Me.lstHakari3.Rows.Count = 100
        Me.lstHakari3.Rows.DefaultSize = 19
        Me.lstHakari3.Rows.MaxSize = 100
        Me.lstHakari3.Size = New System.Drawing.Size(436, 556)
        Me.lstHakari3.StyleInfo = resources.GetString("lstHakari3.StyleInfo")
        Me.lstHakari3.TabIndex = 304
        '
        'lbHakari3
        '
        Me.lbHakari3.AutoSize = True
        Me.lbHakari3.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbHakari3.Location = New System.Drawing.Point(4, 8)
        Me.lbHakari3.Name = "lbHakari3"
        Me.lbHakari3.Size = New System.Drawing.Size(288, 15)
        Me.lbHakari3.TabIndex = 303
        Me.lbHakari3.Text = "はかり名称（ひょう量、目量、マルチファンクション）"
        '
        'tpHakari4
        '
        Me.tpHakari4.AllowDrop = True
        Me.tpHakari4.Controls.Add(Me.lstHakari4)
        Me.tpHakari4.Controls.Add(Me.lbHakari4)
        Me.tpHakari4.Location = New System.Drawing.Point(4, 21)
        Me.tpHakari4.Name = "tpHakari4"
        Me.tpHakari4.Padding = New System.Windows.Forms.Padding(3)
        Me.tpHakari4.Size = New System.Drawing.Size(444, 587)
        Me.tpHakari4.TabIndex = 3
        Me.tpHakari4.Text = "はかり４"
        Me.tpHakari4.UseVisualStyleBackColor = True
        '
        'lstHakari4
        '
        Me.lstHakari4.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.Rows
        Me.lstHakari4.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.None
        Me.lstHakari4.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.lstHakari4.AutoResize = False
        Me.lstHakari4.ColumnInfo = resources.GetString("lstHakari4.ColumnInfo")
        Me.lstHakari4.DropMode = C1.Win.C1FlexGrid.DropModeEnum.Manual
        Me.lstHakari4.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.lstHakari4.Font = New System.Drawing.Font("MS UI Gothic", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lstHakari4.HighLight = C1.Win.C1FlexGrid.HighLightEnum.Never
        Me.lstHakari4.Location = New System.Drawing.Point(4, 28)
        Me.lstHakari4.Name = "lstHakari4"
        Me.lstHakari4.Rows.Count = 100
        Me.lstHakari4.Rows.DefaultSize = 19
        Me.lstHakari4.Rows.MaxSize = 100
        Me.lstHakari4.Size = New System.Drawing.Size(436, 556)
        Me.lstHakari4.StyleInfo = resources.GetString("lstHakari4.StyleInfo")
        Me.lstHakari4.TabIndex = 304
        '
        'lbHakari4
        '
        Me.lbHakari4.AutoSize = True
        Me.lbHakari4.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbHakari4.Location = New System.Drawing.Point(4, 8)
        Me.lbHakari4.Name = "lbHakari4"
        Me.lbHakari4.Size = New System.Drawing.Size(288, 15)
        Me.lbHakari4.TabIndex = 303
        Me.lbHakari4.Text = "はかり名称（ひょう量、目量、マルチファンクション）"
        '
        'tpHakari5
        '
        Me.tpHakari5.AllowDrop = True
        Me.tpHakari5.Controls.Add(Me.lstHakari5)
        Me.tpHakari5.Controls.Add(Me.lbHakari5)
        Me.tpHakari5.Location = New System.Drawing.Point(4, 21)
        Me.tpHakari5.Name = "tpHakari5"
        Me.tpHakari5.Size = New System.Drawing.Size(444, 587)
        Me.tpHakari5.TabIndex = 4
        Me.tpHakari5.Text = "はかり５"
        Me.tpHakari5.UseVisualStyleBackColor = True
        '
        'lstHakari5
        '
        Me.lstHakari5.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.Rows
        Me.lstHakari5.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.None
        Me.lstHakari5.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.lstHakari5.AutoResize = False
        Me.lstHakari5.ColumnInfo = resources.GetString("lstHakari5.ColumnInfo")
        Me.lstHakari5.DropMode = C1.Win.C1FlexGrid.DropModeEnum.Manual
        Me.lstHakari5.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.lstHakari5.Font = New System.Drawing.Font("MS UI Gothic", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lstHakari5.HighLight = C1.Win.C1FlexGrid.HighLightEnum.Never
        Me.lstHakari5.Location = New System.Drawing.Point(4, 28)
        Me.lstHakari5.Name = "lstHakari5"
        Me.lstHakari5.Rows.Count = 100
        Me.lstHakari5.Rows.DefaultSize = 19
        Me.lstHakari5.Rows.MaxSize = 100
        Me.lstHakari5.Size = New System.Drawing.Size(436, 556)
        Me.lstHakari5.StyleInfo = resources.GetString("lstHakari5.StyleInfo")
        Me.lstHakari5.TabIndex = 304
        '
        'lbHakari5
        '
        Me.lbHakari5.AutoSize = True
        Me.lbHakari5.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbHakari5.Location = New System.Drawing.Point(4, 8)
        Me.lbHakari5.Name = "lbHakari5"
        Me.lbHakari5.Size = New System.Drawing.Size(288, 15)
        Me.lbHakari5.TabIndex = 303
        Me.lbHakari5.Text = "はかり名称（ひょう量、目量、マルチファンクション）"
        '
        'tpHakari6
        '
        Me.tpHakari6.AllowDrop = True
        Me.tpHakari6.Controls.Add(Me.lstHakari6)
        Me.tpHakari6.Controls.Add(Me.lbHakari6)
        Me.tpHakari6.Location = New System.Drawing.Point(4, 21)
        Me.tpHakari6.Name = "tpHakari6"
        Me.tpHakari6.Size = New System.Drawing.Size(444, 587)
        Me.tpHakari6.TabIndex = 5
        Me.tpHakari6.Text = "はかり６"
        Me.tpHakari6.UseVisualStyleBackColor = True
        '
        'lstHakari6
        '
        Me.lstHakari6.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.Rows
        Me.lstHakari6.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.None
        Me.lstHakari6.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.lstHakari6.AutoResize = False
        Me.lstHakari6.ColumnInfo = resources.GetString("lstHakari6.ColumnInfo")
        Me.lstHakari6.DropMode = C1.Win.C1FlexGrid.DropModeEnum.Manual
        Me.lstHakari6.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.lstHakari6.Font = New System.Drawing.Font("MS UI Gothic", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lstHakari6.HighLight = C1.Win.C1FlexGrid.HighLightEnum.Never
        Me.lstHakari6.Location = New System.Drawing.Point(4, 28)
        Me.lstHakari6.Name = "lstHakari6"
        Me.lstHakari6.Rows.Count = 100
        Me.lstHakari6.Rows.DefaultSize = 19
        Me.lstHakari6.Rows.MaxSize = 100
        Me.lstHakari6.Size = New System.Drawing.Size(436, 556)
        Me.lstHakari6.StyleInfo = resources.GetString("lstHakari6.StyleInfo")
        Me.lstHakari6.TabIndex = 304
        '
        'lbHakari6
        '
        Me.lbHakari6.AutoSize = True
        Me.lbHakari6.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbHakari6.Location = New System.Drawing.Point(4, 8)
        Me.lbHakari6.Name = "lbHakari6"
        Me.lbHakari6.Size = New System.Drawing.Size(288, 15)
        Me.lbHakari6.TabIndex = 303
        Me.lbHakari6.Text = "はかり名称（ひょう量、目量、マルチファンクション）"
        '
        'tpHakari7
        '
        Me.tpHakari7.AllowDrop = True
        Me.tpHakari7.Controls.Add(Me.lstHakari7)
        Me.tpHakari7.Controls.Add(Me.lbHakari7)
        Me.tpHakari7.Location = New System.Drawing.Point(4, 21)
        Me.tpHakari7.Name = "tpHakari7"
        Me.tpHakari7.Size = New System.Drawing.Size(444, 587)
        Me.tpHakari7.TabIndex = 6
        Me.tpHakari7.Text = "はかり７"
        Me.tpHakari7.UseVisualStyleBackColor = True
        '
        'lstHakari7
        '
        Me.lstHakari7.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.Rows
        Me.lstHakari7.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.None
        Me.lstHakari7.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.lstHakari7.AutoResize = False
        Me.lstHakari7.ColumnInfo = resources.GetString("lstHakari7.ColumnInfo")
        Me.lstHakari7.DropMode = C1.Win.C1FlexGrid.DropModeEnum.Manual
        Me.lstHakari7.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.lstHakari7.Font = New System.Drawing.Font("MS UI Gothic", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lstHakari7.HighLight = C1.Win.C1FlexGrid.HighLightEnum.Never
        Me.lstHakari7.Location = New System.Drawing.Point(4, 28)
        Me.lstHakari7.Name = "lstHakari7"
        Me.lstHakari7.Rows.Count = 100
        Me.lstHakari7.Rows.DefaultSize = 19
        Me.lstHakari7.Rows.MaxSize = 100
        Me.lstHakari7.Size = New System.Drawing.Size(436, 556)
        Me.lstHakari7.StyleInfo = resources.GetString("lstHakari7.StyleInfo")
        Me.lstHakari7.TabIndex = 304
        '
        'lbHakari7
        '
        Me.lbHakari7.AutoSize = True
        Me.lbHakari7.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbHakari7.Location = New System.Drawing.Point(4, 8)
        Me.lbHakari7.Name = "lbHakari7"
        Me.lbHakari7.Size = New System.Drawing.Size(288, 15)
        Me.lbHakari7.TabIndex = 303
        Me.lbHakari7.Text = "はかり名称（ひょう量、目量、マルチファンクション）"
        '
        'tpHakari8
        '
        Me.tpHakari8.AllowDrop = True
        Me.tpHakari8.Controls.Add(Me.lstHakari8)
        Me.tpHakari8.Controls.Add(Me.lbHakari8)
        Me.tpHakari8.Location = New System.Drawing.Point(4, 21)
        Me.tpHakari8.Name = "tpHakari8"
        Me.tpHakari8.Size = New System.Drawing.Size(444, 587)
        Me.tpHakari8.TabIndex = 7
        Me.tpHakari8.Text = "はかり８"
        Me.tpHakari8.UseVisualStyleBackColor = True
        '
        'lstHakari8
        '
        Me.lstHakari8.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.Rows
        Me.lstHakari8.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.None
        Me.lstHakari8.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.lstHakari8.AutoResize = False
        Me.lstHakari8.ColumnInfo = resources.GetString("lstHakari8.ColumnInfo")
        Me.lstHakari8.DropMode = C1.Win.C1FlexGrid.DropModeEnum.Manual
        Me.lstHakari8.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.lstHakari8.Font = New System.Drawing.Font("MS UI Gothic", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lstHakari8.HighLight = C1.Win.C1FlexGrid.HighLightEnum.Never
        Me.lstHakari8.Location = New System.Drawing.Point(4, 28)
        Me.lstHakari8.Name = "lstHakari8"
        Me.lstHakari8.Rows.Count = 100
        Me.lstHakari8.Rows.DefaultSize = 19
        Me.lstHakari8.Rows.MaxSize = 100
        Me.lstHakari8.Size = New System.Drawing.Size(436, 556)
        Me.lstHakari8.StyleInfo = resources.GetString("lstHakari8.StyleInfo")
        Me.lstHakari8.TabIndex = 304
        '
        'lbHakari8
        '
        Me.lbHakari8.AutoSize = True
        Me.lbHakari8.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbHakari8.Location = New System.Drawing.Point(4, 8)
        Me.lbHakari8.Name = "lbHakari8"
        Me.lbHakari8.Size = New System.Drawing.Size(288, 15)
        Me.lbHakari8.TabIndex = 303
        Me.lbHakari8.Text = "はかり名称（ひょう量、目量、マルチファンクション）"
        '
        'tpHakari9
        '
        Me.tpHakari9.AllowDrop = True
        Me.tpHakari9.Controls.Add(Me.lstHakari9)
        Me.tpHakari9.Controls.Add(Me.lbHakari9)
        Me.tpHakari9.Location = New System.Drawing.Point(4, 21)
        Me.tpHakari9.Name = "tpHakari9"
        Me.tpHakari9.Size = New System.Drawing.Size(444, 587)
        Me.tpHakari9.TabIndex = 8
        Me.tpHakari9.Text = "はかり９"
        Me.tpHakari9.UseVisualStyleBackColor = True
        '
        'lstHakari9
        '
        Me.lstHakari9.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.Rows
        Me.lstHakari9.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.None
        Me.lstHakari9.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.lstHakari9.AutoResize = False
        Me.lstHakari9.ColumnInfo = resources.GetString("lstHakari9.ColumnInfo")
        Me.lstHakari9.DropMode = C1.Win.C1FlexGrid.DropModeEnum.Manual
        Me.lstHakari9.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.lstHakari9.Font = New System.Drawing.Font("MS UI Gothic", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lstHakari9.HighLight = C1.Win.C1FlexGrid.HighLightEnum.Never
        Me.lstHakari9.Location = New System.Drawing.Point(4, 28)
        Me.lstHakari9.Name = "lstHakari9"
        Me.lstHakari9.Rows.Count = 100
        Me.lstHakari9.Rows.DefaultSize = 19
        Me.lstHakari9.Rows.MaxSize = 100
        Me.lstHakari9.Size = New System.Drawing.Size(436, 556)
        Me.lstHakari9.StyleInfo = resources.GetString("lstHakari9.StyleInfo")
        Me.lstHakari9.TabIndex = 304
        '
        'lbHakari9
        '
        Me.lbHakari9.AutoSize = True
        Me.lbHakari9.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbHakari9.Location = New System.Drawing.Point(4, 8)
        Me.lbHakari9.Name = "lbHakari9"
        Me.lbHakari9.Size = New System.Drawing.Size(288, 15)
        Me.lbHakari9.TabIndex = 303
        Me.lbHakari9.Text = "はかり名称（ひょう量、目量、マルチファンクション）"
        '
        'tpHakari10
        '
        Me.tpHakari10.AllowDrop = True
        Me.tpHakari10.Controls.Add(Me.lstHakari10)
        Me.tpHakari10.Controls.Add(Me.lbHakari10)
        Me.tpHakari10.Location = New System.Drawing.Point(4, 21)
        Me.tpHakari10.Name = "tpHakari10"
        Me.tpHakari10.Size = New System.Drawing.Size(444, 587)
        Me.tpHakari10.TabIndex = 9
        Me.tpHakari10.Text = "はかり１０"
        Me.tpHakari10.UseVisualStyleBackColor = True
        '
        'lstHakari10
        '
        Me.lstHakari10.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.Rows
        Me.lstHakari10.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.None
        Me.lstHakari10.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.lstHakari10.AutoResize = False
        Me.lstHakari10.ColumnInfo = resources.GetString("lstHakari10.ColumnInfo")
        Me.lstHakari10.DropMode = C1.Win.C1FlexGrid.DropModeEnum.Manual
        Me.lstHakari10.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.lstHakari10.Font = New System.Drawing.Font("MS UI Gothic", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lstHakari10.HighLight = C1.Win.C1FlexGrid.HighLightEnum.Never
        Me.lstHakari10.Location = New System.Drawing.Point(4, 28)
        Me.lstHakari10.Name = "lstHakari10"
        Me.lstHakari10.Rows.Count = 100
        Me.lstHakari10.Rows.DefaultSize = 19
        Me.lstHakari10.Rows.MaxSize = 100
        Me.lstHakari10.Size = New System.Drawing.Size(436, 556)
        Me.lstHakari10.StyleInfo = resources.GetString("lstHakari10.StyleInfo")
        Me.lstHakari10.TabIndex = 304
        '
        'lbHakari10
        '
        Me.lbHakari10.AutoSize = True
        Me.lbHakari10.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbHakari10.Location = New System.Drawing.Point(4, 8)
        Me.lbHakari10.Name = "lbHakari10"
        Me.lbHakari10.Size = New System.Drawing.Size(288, 15)
        Me.lbHakari10.TabIndex = 303
        Me.lbHakari10.Text = "はかり名称（ひょう量、目量、マルチファンクション）"
        '
        'tpHakari11
        '
        Me.tpHakari11.AllowDrop = True
        Me.tpHakari11.Controls.Add(Me.lstHakari11)
        Me.tpHakari11.Controls.Add(Me.lbHakari11)
        Me.tpHakari11.Location = New System.Drawing.Point(4, 21)
        Me.tpHakari11.Name = "tpHakari11"
        Me.tpHakari11.Size = New System.Drawing.Size(444, 587)
        Me.tpHakari11.TabIndex = 10
        Me.tpHakari11.Text = "はかり１１"
        Me.tpHakari11.UseVisualStyleBackColor = True
        '
        'lstHakari11
        '
        Me.lstHakari11.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.Rows
        Me.lstHakari11.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.None
        Me.lstHakari11.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.lstHakari11.AutoResize = False
        Me.lstHakari11.ColumnInfo = resources.GetString("lstHakari11.ColumnInfo")
        Me.lstHakari11.DropMode = C1.Win.C1FlexGrid.DropModeEnum.Manual
        Me.lstHakari11.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.lstHakari11.Font = New System.Drawing.Font("MS UI Gothic", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lstHakari11.HighLight = C1.Win.C1FlexGrid.HighLightEnum.Never
        Me.lstHakari11.Location = New System.Drawing.Point(4, 28)
        Me.lstHakari11.Name = "lstHakari11"
        Me.lstHakari11.Rows.Count = 100
        Me.lstHakari11.Rows.DefaultSize = 19
        Me.lstHakari11.Rows.MaxSize = 100
        Me.lstHakari11.Size = New System.Drawing.Size(436, 556)
        Me.lstHakari11.StyleInfo = resources.GetString("lstHakari11.StyleInfo")
        Me.lstHakari11.TabIndex = 304
        '
        'lbHakari11
        '
        Me.lbHakari11.AutoSize = True
        Me.lbHakari11.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbHakari11.Location = New System.Drawing.Point(4, 8)
        Me.lbHakari11.Name = "lbHakari11"
        Me.lbHakari11.Size = New System.Drawing.Size(288, 15)
        Me.lbHakari11.TabIndex = 303
        Me.lbHakari11.Text = "はかり名称（ひょう量、目量、マルチファンクション）"
        '
        'tpHakari12
        '
        Me.tpHakari12.AllowDrop = True
        Me.tpHakari12.Controls.Add(Me.lstHakari12)
        Me.tpHakari12.Controls.Add(Me.lbHakari12)
        Me.tpHakari12.Location = New System.Drawing.Point(4, 21)
        Me.tpHakari12.Name = "tpHakari12"
        Me.tpHakari12.Size = New System.Drawing.Size(444, 587)
        Me.tpHakari12.TabIndex = 11
        Me.tpHakari12.Text = "はかり１２"
        Me.tpHakari12.UseVisualStyleBackColor = True
        '
        'lstHakari12
        '
        Me.lstHakari12.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.Rows
        Me.lstHakari12.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.None
        Me.lstHakari12.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.lstHakari12.AutoResize = False
        Me.lstHakari12.ColumnInfo = resources.GetString("lstHakari12.ColumnInfo")
        Me.lstHakari12.DropMode = C1.Win.C1FlexGrid.DropModeEnum.Manual
        Me.lstHakari12.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.lstHakari12.Font = New System.Drawing.Font("MS UI Gothic", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lstHakari12.HighLight = C1.Win.C1FlexGrid.HighLightEnum.Never
        Me.lstHakari12.Location = New System.Drawing.Point(4, 28)
        Me.lstHakari12.Name = "lstHakari12"
        Me.lstHakari12.Rows.Count = 100
        Me.lstHakari12.Rows.DefaultSize = 19
        Me.lstHakari12.Rows.MaxSize = 100
        Me.lstHakari12.Size = New System.Drawing.Size(436, 556)
        Me.lstHakari12.StyleInfo = resources.GetString("lstHakari12.StyleInfo")
        Me.lstHakari12.TabIndex = 304
        '
        'lbHakari12
        '
        Me.lbHakari12.AutoSize = True
        Me.lbHakari12.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbHakari12.Location = New System.Drawing.Point(4, 8)
        Me.lbHakari12.Name = "lbHakari12"
        Me.lbHakari12.Size = New System.Drawing.Size(288, 15)
        Me.lbHakari12.TabIndex = 303
        Me.lbHakari12.Text = "はかり名称（ひょう量、目量、マルチファンクション）"
        '
        'tpHakari13
        '
        Me.tpHakari13.AllowDrop = True
        Me.tpHakari13.Controls.Add(Me.lstHakari13)
        Me.tpHakari13.Controls.Add(Me.lbHakari13)
        Me.tpHakari13.Location = New System.Drawing.Point(4, 21)
        Me.tpHakari13.Name = "tpHakari13"
        Me.tpHakari13.Size = New System.Drawing.Size(444, 587)
        Me.tpHakari13.TabIndex = 12
        Me.tpHakari13.Text = "はかり１３"
        Me.tpHakari13.UseVisualStyleBackColor = True
        '
        'lstHakari13
        '
        Me.lstHakari13.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.Rows
        Me.lstHakari13.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.None
        Me.lstHakari13.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.lstHakari13.AutoResize = False
        Me.lstHakari13.ColumnInfo = resources.GetString("lstHakari13.ColumnInfo")
        Me.lstHakari13.DropMode = C1.Win.C1FlexGrid.DropModeEnum.Manual
        Me.lstHakari13.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.lstHakari13.Font = New System.Drawing.Font("MS UI Gothic", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lstHakari13.HighLight = C1.Win.C1FlexGrid.HighLightEnum.Never
        Me.lstHakari13.Location = New System.Drawing.Point(4, 28)
        Me.lstHakari13.Name = "lstHakari13"
        Me.lstHakari13.Rows.Count = 100
        Me.lstHakari13.Rows.DefaultSize = 19
        Me.lstHakari13.Rows.MaxSize = 100
        Me.lstHakari13.Size = New System.Drawing.Size(436, 556)
        Me.lstHakari13.StyleInfo = resources.GetString("lstHakari13.StyleInfo")
        Me.lstHakari13.TabIndex = 304
        '
        'lbHakari13
        '
        Me.lbHakari13.AutoSize = True
        Me.lbHakari13.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbHakari13.Location = New System.Drawing.Point(4, 8)
        Me.lbHakari13.Name = "lbHakari13"
        Me.lbHakari13.Size = New System.Drawing.Size(288, 15)
        Me.lbHakari13.TabIndex = 303
        Me.lbHakari13.Text = "はかり名称（ひょう量、目量、マルチファンクション）"
        '
        'tpHakari14
        '
        Me.tpHakari14.AllowDrop = True
        Me.tpHakari14.Controls.Add(Me.lstHakari14)
        Me.tpHakari14.Controls.Add(Me.lbHakari14)
        Me.tpHakari14.Location = New System.Drawing.Point(4, 21)
        Me.tpHakari14.Name = "tpHakari14"
        Me.tpHakari14.Size = New System.Drawing.Size(444, 587)
        Me.tpHakari14.TabIndex = 13
        Me.tpHakari14.Text = "はかり１４"
        Me.tpHakari14.UseVisualStyleBackColor = True
        '
        'lstHakari14
        '
        Me.lstHakari14.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.Rows
        Me.lstHakari14.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.None
        Me.lstHakari14.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.lstHakari14.AutoResize = False
        Me.lstHakari14.ColumnInfo = resources.GetString("lstHakari14.ColumnInfo")
        Me.lstHakari14.DropMode = C1.Win.C1FlexGrid.DropModeEnum.Manual
        Me.lstHakari14.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.lstHakari14.Font = New System.Drawing.Font("MS UI Gothic", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lstHakari14.HighLight = C1.Win.C1FlexGrid.HighLightEnum.Never
        Me.lstHakari14.Location = New System.Drawing.Point(4, 28)
        Me.lstHakari14.Name = "lstHakari14"
        Me.lstHakari14.Rows.Count = 100
        Me.lstHakari14.Rows.DefaultSize = 19
        Me.lstHakari14.Rows.MaxSize = 100
        Me.lstHakari14.Size = New System.Drawing.Size(436, 556)
        Me.lstHakari14.StyleInfo = resources.GetString("lstHakari14.StyleInfo")
        Me.lstHakari14.TabIndex = 304
        '
        'lbHakari14
        '
        Me.lbHakari14.AutoSize = True
        Me.lbHakari14.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbHakari14.Location = New System.Drawing.Point(4, 8)
        Me.lbHakari14.Name = "lbHakari14"
        Me.lbHakari14.Size = New System.Drawing.Size(288, 15)
        Me.lbHakari14.TabIndex = 303
        Me.lbHakari14.Text = "はかり名称（ひょう量、目量、マルチファンクション）"
        '
        'tpHakari15
        '
        Me.tpHakari15.AllowDrop = True
        Me.tpHakari15.Controls.Add(Me.lstHakari15)
        Me.tpHakari15.Controls.Add(Me.lbHakari15)
        Me.tpHakari15.Location = New System.Drawing.Point(4, 21)
        Me.tpHakari15.Name = "tpHakari15"
        Me.tpHakari15.Size = New System.Drawing.Size(444, 587)
        Me.tpHakari15.TabIndex = 14
        Me.tpHakari15.Text = "はかり１５"
        Me.tpHakari15.UseVisualStyleBackColor = True
        '
        'lstHakari15
        '
        Me.lstHakari15.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.Rows
        Me.lstHakari15.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.None
        Me.lstHakari15.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.lstHakari15.AutoResize = False
        Me.lstHakari15.ColumnInfo = resources.GetString("lstHakari15.ColumnInfo")
        Me.lstHakari15.DropMode = C1.Win.C1FlexGrid.DropModeEnum.Manual
        Me.lstHakari15.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.lstHakari15.Font = New System.Drawing.Font("MS UI Gothic", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lstHakari15.HighLight = C1.Win.C1FlexGrid.HighLightEnum.Never
        Me.lstHakari15.Location = New System.Drawing.Point(4, 28)
        Me.lstHakari15.Name = "lstHakari15"
        Me.lstHakari15.Rows.Count = 100
        Me.lstHakari15.Rows.DefaultSize = 19
        Me.lstHakari15.Rows.MaxSize = 100
        Me.lstHakari15.Size = New System.Drawing.Size(436, 556)
        Me.lstHakari15.StyleInfo = resources.GetString("lstHakari15.StyleInfo")
        Me.lstHakari15.TabIndex = 304
        '
        'lbHakari15
        '
        Me.lbHakari15.AutoSize = True
        Me.lbHakari15.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbHakari15.Location = New System.Drawing.Point(4, 8)
        Me.lbHakari15.Name = "lbHakari15"
        Me.lbHakari15.Size = New System.Drawing.Size(288, 15)
        Me.lbHakari15.TabIndex = 303
        Me.lbHakari15.Text = "はかり名称（ひょう量、目量、マルチファンクション）"
        '
        'tpHakari16
        '
        Me.tpHakari16.AllowDrop = True
        Me.tpHakari16.Controls.Add(Me.lstHakari16)
        Me.tpHakari16.Controls.Add(Me.lbHakari16)
        Me.tpHakari16.Location = New System.Drawing.Point(4, 21)
        Me.tpHakari16.Name = "tpHakari16"
        Me.tpHakari16.Size = New System.Drawing.Size(444, 587)
        Me.tpHakari16.TabIndex = 15
        Me.tpHakari16.Text = "はかり１６"
        Me.tpHakari16.UseVisualStyleBackColor = True
        '
        'lstHakari16
        '
        Me.lstHakari16.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.Rows
        Me.lstHakari16.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.None
        Me.lstHakari16.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.lstHakari16.AutoResize = False
        Me.lstHakari16.ColumnInfo = resources.GetString("lstHakari16.ColumnInfo")
        Me.lstHakari16.DropMode = C1.Win.C1FlexGrid.DropModeEnum.Manual
        Me.lstHakari16.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.lstHakari16.Font = New System.Drawing.Font("MS UI Gothic", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lstHakari16.HighLight = C1.Win.C1FlexGrid.HighLightEnum.Never
        Me.lstHakari16.Location = New System.Drawing.Point(4, 28)
        Me.lstHakari16.Name = "lstHakari16"
        Me.lstHakari16.Rows.Count = 100
        Me.lstHakari16.Rows.DefaultSize = 19
        Me.lstHakari16.Rows.MaxSize = 100
        Me.lstHakari16.Size = New System.Drawing.Size(436, 556)
        Me.lstHakari16.StyleInfo = resources.GetString("lstHakari16.StyleInfo")
        Me.lstHakari16.TabIndex = 304
        '
        'lbHakari16
        '
        Me.lbHakari16.AutoSize = True
        Me.lbHakari16.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbHakari16.Location = New System.Drawing.Point(4, 8)
        Me.lbHakari16.Name = "lbHakari16"
        Me.lbHakari16.Size = New System.Drawing.Size(288, 15)
        Me.lbHakari16.TabIndex = 303
        Me.lbHakari16.Text = "はかり名称（ひょう量、目量、マルチファンクション）"
        '
        'tpHakari17
        '
        Me.tpHakari17.AllowDrop = True
        Me.tpHakari17.Controls.Add(Me.lstHakari17)
        Me.tpHakari17.Controls.Add(Me.lbHakari17)
        Me.tpHakari17.Location = New System.Drawing.Point(4, 21)
        Me.tpHakari17.Name = "tpHakari17"
        Me.tpHakari17.Size = New System.Drawing.Size(444, 587)
        Me.tpHakari17.TabIndex = 16
        Me.tpHakari17.Text = "はかり１７"
        Me.tpHakari17.UseVisualStyleBackColor = True
        '
        'lstHakari17
        '
        Me.lstHakari17.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.Rows
        Me.lstHakari17.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.None
        Me.lstHakari17.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.lstHakari17.AutoResize = False
        Me.lstHakari17.ColumnInfo = resources.GetString("lstHakari17.ColumnInfo")
        Me.lstHakari17.DropMode = C1.Win.C1FlexGrid.DropModeEnum.Manual
        Me.lstHakari17.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.lstHakari17.Font = New System.Drawing.Font("MS UI Gothic", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lstHakari17.HighLight = C1.Win.C1FlexGrid.HighLightEnum.Never
        Me.lstHakari17.Location = New System.Drawing.Point(4, 28)
        Me.lstHakari17.Name = "lstHakari17"
        Me.lstHakari17.Rows.Count = 100
        Me.lstHakari17.Rows.DefaultSize = 19
        Me.lstHakari17.Rows.MaxSize = 100
        Me.lstHakari17.Size = New System.Drawing.Size(436, 556)
        Me.lstHakari17.StyleInfo = resources.GetString("lstHakari17.StyleInfo")
        Me.lstHakari17.TabIndex = 304
        '
        'lbHakari17
        '
        Me.lbHakari17.AutoSize = True
        Me.lbHakari17.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbHakari17.Location = New System.Drawing.Point(4, 8)
        Me.lbHakari17.Name = "lbHakari17"
        Me.lbHakari17.Size = New System.Drawing.Size(288, 15)
        Me.lbHakari17.TabIndex = 303
        Me.lbHakari17.Text = "はかり名称（ひょう量、目量、マルチファンクション）"
        '
        'tpHakari18
        '
        Me.tpHakari18.AllowDrop = True
        Me.tpHakari18.Controls.Add(Me.lstHakari18)
        Me.tpHakari18.Controls.Add(Me.lbHakari18)
        Me.tpHakari18.Location = New System.Drawing.Point(4, 21)
        Me.tpHakari18.Name = "tpHakari18"
        Me.tpHakari18.Size = New System.Drawing.Size(444, 587)
        Me.tpHakari18.TabIndex = 17
        Me.tpHakari18.Text = "はかり１８"
        Me.tpHakari18.UseVisualStyleBackColor = True
        '
        'lstHakari18
        '
        Me.lstHakari18.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.Rows
        Me.lstHakari18.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.None
        Me.lstHakari18.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.lstHakari18.AutoResize = False
        Me.lstHakari18.ColumnInfo = resources.GetString("lstHakari18.ColumnInfo")
        Me.lstHakari18.DropMode = C1.Win.C1FlexGrid.DropModeEnum.Manual
        Me.lstHakari18.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.lstHakari18.Font = New System.Drawing.Font("MS UI Gothic", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lstHakari18.HighLight = C1.Win.C1FlexGrid.HighLightEnum.Never
        Me.lstHakari18.Location = New System.Drawing.Point(4, 28)
        Me.lstHakari18.Name = "lstHakari18"
        Me.lstHakari18.Rows.Count = 100
        Me.lstHakari18.Rows.DefaultSize = 19
        Me.lstHakari18.Rows.MaxSize = 100
        Me.lstHakari18.Size = New System.Drawing.Size(436, 556)
        Me.lstHakari18.StyleInfo = resources.GetString("lstHakari18.StyleInfo")
        Me.lstHakari18.TabIndex = 304
        '
        'lbHakari18
        '
        Me.lbHakari18.AutoSize = True
        Me.lbHakari18.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbHakari18.Location = New System.Drawing.Point(4, 8)
        Me.lbHakari18.Name = "lbHakari18"
        Me.lbHakari18.Size = New System.Drawing.Size(288, 15)
        Me.lbHakari18.TabIndex = 303
        Me.lbHakari18.Text = "はかり名称（ひょう量、目量、マルチファンクション）"
        '
        'tpHakari19
        '
        Me.tpHakari19.AllowDrop = True
        Me.tpHakari19.Controls.Add(Me.lstHakari19)
        Me.tpHakari19.Controls.Add(Me.lbHakari19)
        Me.tpHakari19.Location = New System.Drawing.Point(4, 21)
        Me.tpHakari19.Name = "tpHakari19"
        Me.tpHakari19.Size = New System.Drawing.Size(444, 587)
        Me.tpHakari19.TabIndex = 18
        Me.tpHakari19.Text = "はかり１９"
        Me.tpHakari19.UseVisualStyleBackColor = True
        '
        'lstHakari19
        '
        Me.lstHakari19.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.Rows
        Me.lstHakari19.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.None
        Me.lstHakari19.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.lstHakari19.AutoResize = False
        Me.lstHakari19.ColumnInfo = resources.GetString("lstHakari19.ColumnInfo")
        Me.lstHakari19.DropMode = C1.Win.C1FlexGrid.DropModeEnum.Manual
        Me.lstHakari19.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.lstHakari19.Font = New System.Drawing.Font("MS UI Gothic", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lstHakari19.HighLight = C1.Win.C1FlexGrid.HighLightEnum.Never
        Me.lstHakari19.Location = New System.Drawing.Point(4, 28)
        Me.lstHakari19.Name = "lstHakari19"
        Me.lstHakari19.Rows.Count = 100
        Me.lstHakari19.Rows.DefaultSize = 19
        Me.lstHakari19.Rows.MaxSize = 100
        Me.lstHakari19.Size = New System.Drawing.Size(436, 556)
        Me.lstHakari19.StyleInfo = resources.GetString("lstHakari19.StyleInfo")
        Me.lstHakari19.TabIndex = 304
        '
        'lbHakari19
        '
        Me.lbHakari19.AutoSize = True
        Me.lbHakari19.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbHakari19.Location = New System.Drawing.Point(4, 8)
        Me.lbHakari19.Name = "lbHakari19"
        Me.lbHakari19.Size = New System.Drawing.Size(288, 15)
        Me.lbHakari19.TabIndex = 303
        Me.lbHakari19.Text = "はかり名称（ひょう量、目量、マルチファンクション）"
        '
        'tpHakari20
        '
        Me.tpHakari20.AllowDrop = True
        Me.tpHakari20.Controls.Add(Me.lstHakari20)
        Me.tpHakari20.Controls.Add(Me.lbHakari20)
        Me.tpHakari20.Location = New System.Drawing.Point(4, 21)
        Me.tpHakari20.Name = "tpHakari20"
        Me.tpHakari20.Size = New System.Drawing.Size(444, 587)
        Me.tpHakari20.TabIndex = 19
        Me.tpHakari20.Text = "はかり２０"
        Me.tpHakari20.UseVisualStyleBackColor = True
        '
        'lstHakari20
        '
        Me.lstHakari20.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.Rows
        Me.lstHakari20.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.None
        Me.lstHakari20.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.lstHakari20.AutoResize = False
        Me.lstHakari20.ColumnInfo = resources.GetString("lstHakari20.ColumnInfo")
        Me.lstHakari20.DropMode = C1.Win.C1FlexGrid.DropModeEnum.Manual
        Me.lstHakari20.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.lstHakari20.Font = New System.Drawing.Font("MS UI Gothic", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lstHakari20.HighLight = C1.Win.C1FlexGrid.HighLightEnum.Never
        Me.lstHakari20.Location = New System.Drawing.Point(4, 28)
        Me.lstHakari20.Name = "lstHakari20"
        Me.lstHakari20.Rows.Count = 100
        Me.lstHakari20.Rows.DefaultSize = 19
        Me.lstHakari20.Rows.MaxSize = 100
        Me.lstHakari20.Size = New System.Drawing.Size(436, 556)
        Me.lstHakari20.StyleInfo = resources.GetString("lstHakari20.StyleInfo")
        Me.lstHakari20.TabIndex = 304
        '
        'lbHakari20
        '
        Me.lbHakari20.AutoSize = True
        Me.lbHakari20.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbHakari20.Location = New System.Drawing.Point(4, 8)
        Me.lbHakari20.Name = "lbHakari20"
        Me.lbHakari20.Size = New System.Drawing.Size(288, 15)
        Me.lbHakari20.TabIndex = 303
        Me.lbHakari20.Text = "はかり名称（ひょう量、目量、マルチファンクション）"
        '
        'tpHakari21
        '
        Me.tpHakari21.AllowDrop = True
        Me.tpHakari21.Controls.Add(Me.lstHakari21)
        Me.tpHakari21.Controls.Add(Me.lbHakari21)
        Me.tpHakari21.Location = New System.Drawing.Point(4, 21)
        Me.tpHakari21.Name = "tpHakari21"
        Me.tpHakari21.Size = New System.Drawing.Size(444, 587)
        Me.tpHakari21.TabIndex = 20
        Me.tpHakari21.Text = "はかり２１"
        Me.tpHakari21.UseVisualStyleBackColor = True
        '
        'lstHakari21
        '
        Me.lstHakari21.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.Rows
        Me.lstHakari21.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.None
        Me.lstHakari21.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.lstHakari21.AutoResize = False
        Me.lstHakari21.ColumnInfo = resources.GetString("lstHakari21.ColumnInfo")
        Me.lstHakari21.DropMode = C1.Win.C1FlexGrid.DropModeEnum.Manual
        Me.lstHakari21.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.lstHakari21.Font = New System.Drawing.Font("MS UI Gothic", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lstHakari21.HighLight = C1.Win.C1FlexGrid.HighLightEnum.Never
        Me.lstHakari21.Location = New System.Drawing.Point(4, 28)
        Me.lstHakari21.Name = "lstHakari21"
        Me.lstHakari21.Rows.Count = 100
        Me.lstHakari21.Rows.DefaultSize = 19
        Me.lstHakari21.Rows.MaxSize = 100
        Me.lstHakari21.Size = New System.Drawing.Size(436, 556)
        Me.lstHakari21.StyleInfo = resources.GetString("lstHakari21.StyleInfo")
        Me.lstHakari21.TabIndex = 304
        '
        'lbHakari21
        '
        Me.lbHakari21.AutoSize = True
        Me.lbHakari21.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbHakari21.Location = New System.Drawing.Point(4, 8)
        Me.lbHakari21.Name = "lbHakari21"
        Me.lbHakari21.Size = New System.Drawing.Size(288, 15)
        Me.lbHakari21.TabIndex = 303
        Me.lbHakari21.Text = "はかり名称（ひょう量、目量、マルチファンクション）"
        '
        'tpHakari22
        '
        Me.tpHakari22.AllowDrop = True
        Me.tpHakari22.Controls.Add(Me.lstHakari22)
        Me.tpHakari22.Controls.Add(Me.lbHakari22)
        Me.tpHakari22.Location = New System.Drawing.Point(4, 21)
        Me.tpHakari22.Name = "tpHakari22"
        Me.tpHakari22.Size = New System.Drawing.Size(444, 587)
        Me.tpHakari22.TabIndex = 21
        Me.tpHakari22.Text = "はかり２２"
        Me.tpHakari22.UseVisualStyleBackColor = True
        '
        'lstHakari22
        '
        Me.lstHakari22.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.Rows
        Me.lstHakari22.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.None
        Me.lstHakari22.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.lstHakari22.AutoResize = False
        Me.lstHakari22.ColumnInfo = resources.GetString("lstHakari22.ColumnInfo")
        Me.lstHakari22.DropMode = C1.Win.C1FlexGrid.DropModeEnum.Manual
        Me.lstHakari22.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.lstHakari22.Font = New System.Drawing.Font("MS UI Gothic", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lstHakari22.HighLight = C1.Win.C1FlexGrid.HighLightEnum.Never
        Me.lstHakari22.Location = New System.Drawing.Point(4, 28)
        Me.lstHakari22.Name = "lstHakari22"
        Me.lstHakari22.Rows.Count = 100
        Me.lstHakari22.Rows.DefaultSize = 19
        Me.lstHakari22.Rows.MaxSize = 100
        Me.lstHakari22.Size = New System.Drawing.Size(436, 556)
        Me.lstHakari22.StyleInfo = resources.GetString("lstHakari22.StyleInfo")
        Me.lstHakari22.TabIndex = 304
        '
        'lbHakari22
        '
        Me.lbHakari22.AutoSize = True
        Me.lbHakari22.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbHakari22.Location = New System.Drawing.Point(4, 8)
        Me.lbHakari22.Name = "lbHakari22"
        Me.lbHakari22.Size = New System.Drawing.Size(288, 15)
        Me.lbHakari22.TabIndex = 303
        Me.lbHakari22.Text = "はかり名称（ひょう量、目量、マルチファンクション）"
        '
        'tpHakari23
        '
        Me.tpHakari23.AllowDrop = True
        Me.tpHakari23.Controls.Add(Me.lstHakari23)
        Me.tpHakari23.Controls.Add(Me.lbHakari23)
        Me.tpHakari23.Location = New System.Drawing.Point(4, 21)
        Me.tpHakari23.Name = "tpHakari23"
        Me.tpHakari23.Size = New System.Drawing.Size(444, 587)
        Me.tpHakari23.TabIndex = 22
        Me.tpHakari23.Text = "はかり２３"
        Me.tpHakari23.UseVisualStyleBackColor = True
        '
        'lstHakari23
        '
        Me.lstHakari23.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.Rows
        Me.lstHakari23.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.None
        Me.lstHakari23.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.lstHakari23.AutoResize = False
        Me.lstHakari23.ColumnInfo = resources.GetString("lstHakari23.ColumnInfo")
        Me.lstHakari23.DropMode = C1.Win.C1FlexGrid.DropModeEnum.Manual
        Me.lstHakari23.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.lstHakari23.Font = New System.Drawing.Font("MS UI Gothic", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lstHakari23.HighLight = C1.Win.C1FlexGrid.HighLightEnum.Never
        Me.lstHakari23.Location = New System.Drawing.Point(4, 28)
        Me.lstHakari23.Name = "lstHakari23"
        Me.lstHakari23.Rows.Count = 100
        Me.lstHakari23.Rows.DefaultSize = 19
        Me.lstHakari23.Rows.MaxSize = 100
        Me.lstHakari23.Size = New System.Drawing.Size(436, 556)
        Me.lstHakari23.StyleInfo = resources.GetString("lstHakari23.StyleInfo")
        Me.lstHakari23.TabIndex = 304
        '
        'lbHakari23
        '
        Me.lbHakari23.AutoSize = True
        Me.lbHakari23.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbHakari23.Location = New System.Drawing.Point(4, 8)
        Me.lbHakari23.Name = "lbHakari23"
        Me.lbHakari23.Size = New System.Drawing.Size(288, 15)
        Me.lbHakari23.TabIndex = 303
        Me.lbHakari23.Text = "はかり名称（ひょう量、目量、マルチファンクション）"
        '
        'tpHakari24
        '
        Me.tpHakari24.AllowDrop = True
        Me.tpHakari24.Controls.Add(Me.lstHakari24)
        Me.tpHakari24.Controls.Add(Me.lbHakari24)
        Me.tpHakari24.Location = New System.Drawing.Point(4, 21)
        Me.tpHakari24.Name = "tpHakari24"
        Me.tpHakari24.Size = New System.Drawing.Size(444, 587)
        Me.tpHakari24.TabIndex = 23
        Me.tpHakari24.Text = "はかり２４"
        Me.tpHakari24.UseVisualStyleBackColor = True
        '
        'lstHakari24
        '
        Me.lstHakari24.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.Rows
        Me.lstHakari24.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.None
        Me.lstHakari24.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.lstHakari24.AutoResize = False
        Me.lstHakari24.ColumnInfo = resources.GetString("lstHakari24.ColumnInfo")
        Me.lstHakari24.DropMode = C1.Win.C1FlexGrid.DropModeEnum.Manual
        Me.lstHakari24.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.lstHakari24.Font = New System.Drawing.Font("MS UI Gothic", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lstHakari24.HighLight = C1.Win.C1FlexGrid.HighLightEnum.Never
        Me.lstHakari24.Location = New System.Drawing.Point(4, 28)
        Me.lstHakari24.Name = "lstHakari24"
        Me.lstHakari24.Rows.Count = 100
        Me.lstHakari24.Rows.DefaultSize = 19
        Me.lstHakari24.Rows.MaxSize = 100
        Me.lstHakari24.Size = New System.Drawing.Size(436, 556)
        Me.lstHakari24.StyleInfo = resources.GetString("lstHakari24.StyleInfo")
        Me.lstHakari24.TabIndex = 304
        '
        'lbHakari24
        '
        Me.lbHakari24.AutoSize = True
        Me.lbHakari24.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbHakari24.Location = New System.Drawing.Point(4, 8)
        Me.lbHakari24.Name = "lbHakari24"
        Me.lbHakari24.Size = New System.Drawing.Size(288, 15)
        Me.lbHakari24.TabIndex = 303
        Me.lbHakari24.Text = "はかり名称（ひょう量、目量、マルチファンクション）"
        '
        'tpHakari25
        '
        Me.tpHakari25.AllowDrop = True
        Me.tpHakari25.Controls.Add(Me.lstHakari25)
        Me.tpHakari25.Controls.Add(Me.lbHakari25)
        Me.tpHakari25.Location = New System.Drawing.Point(4, 21)
        Me.tpHakari25.Name = "tpHakari25"
        Me.tpHakari25.Size = New System.Drawing.Size(444, 587)
        Me.tpHakari25.TabIndex = 24
        Me.tpHakari25.Text = "はかり２５"
        Me.tpHakari25.UseVisualStyleBackColor = True
        '
        'lstHakari25
        '
        Me.lstHakari25.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.Rows
        Me.lstHakari25.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.None
        Me.lstHakari25.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.lstHakari25.AutoResize = False
        Me.lstHakari25.ColumnInfo = resources.GetString("lstHakari25.ColumnInfo")
        Me.lstHakari25.DropMode = C1.Win.C1FlexGrid.DropModeEnum.Manual
        Me.lstHakari25.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.lstHakari25.Font = New System.Drawing.Font("MS UI Gothic", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lstHakari25.HighLight = C1.Win.C1FlexGrid.HighLightEnum.Never
        Me.lstHakari25.Location = New System.Drawing.Point(4, 28)
        Me.lstHakari25.Name = "lstHakari25"
        Me.lstHakari25.Rows.Count = 100
        Me.lstHakari25.Rows.DefaultSize = 19
        Me.lstHakari25.Rows.MaxSize = 100
        Me.lstHakari25.Size = New System.Drawing.Size(436, 556)
        Me.lstHakari25.StyleInfo = resources.GetString("lstHakari25.StyleInfo")
        Me.lstHakari25.TabIndex = 304
        '
        'lbHakari25
        '
        Me.lbHakari25.AutoSize = True
        Me.lbHakari25.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbHakari25.Location = New System.Drawing.Point(4, 8)
        Me.lbHakari25.Name = "lbHakari25"
        Me.lbHakari25.Size = New System.Drawing.Size(288, 15)
        Me.lbHakari25.TabIndex = 303
        Me.lbHakari25.Text = "はかり名称（ひょう量、目量、マルチファンクション）"
        '
        'tpHakari26
        '
        Me.tpHakari26.AllowDrop = True
        Me.tpHakari26.Controls.Add(Me.lstHakari26)
        Me.tpHakari26.Controls.Add(Me.lbHakari26)
        Me.tpHakari26.Location = New System.Drawing.Point(4, 21)
        Me.tpHakari26.Name = "tpHakari26"
        Me.tpHakari26.Size = New System.Drawing.Size(444, 587)
        Me.tpHakari26.TabIndex = 25
        Me.tpHakari26.Text = "はかり２６"
        Me.tpHakari26.UseVisualStyleBackColor = True
        '
        'lstHakari26
        '
        Me.lstHakari26.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.Rows
        Me.lstHakari26.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.None
        Me.lstHakari26.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.lstHakari26.AutoResize = False
        Me.lstHakari26.ColumnInfo = resources.GetString("lstHakari26.ColumnInfo")
        Me.lstHakari26.DropMode = C1.Win.C1FlexGrid.DropModeEnum.Manual
        Me.lstHakari26.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.lstHakari26.Font = New System.Drawing.Font("MS UI Gothic", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lstHakari26.HighLight = C1.Win.C1FlexGrid.HighLightEnum.Never
        Me.lstHakari26.Location = New System.Drawing.Point(4, 28)
        Me.lstHakari26.Name = "lstHakari26"
        Me.lstHakari26.Rows.Count = 100
        Me.lstHakari26.Rows.DefaultSize = 19
        Me.lstHakari26.Rows.MaxSize = 100
        Me.lstHakari26.Size = New System.Drawing.Size(436, 556)
        Me.lstHakari26.StyleInfo = resources.GetString("lstHakari26.StyleInfo")
        Me.lstHakari26.TabIndex = 304
        '
        'lbHakari26
        '
        Me.lbHakari26.AutoSize = True
        Me.lbHakari26.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbHakari26.Location = New System.Drawing.Point(4, 8)
        Me.lbHakari26.Name = "lbHakari26"
        Me.lbHakari26.Size = New System.Drawing.Size(288, 15)
        Me.lbHakari26.TabIndex = 303
        Me.lbHakari26.Text = "はかり名称（ひょう量、目量、マルチファンクション）"
        '
        'tpHakari27
        '
        Me.tpHakari27.AllowDrop = True
        Me.tpHakari27.Controls.Add(Me.lstHakari27)
        Me.tpHakari27.Controls.Add(Me.lbHakari27)
        Me.tpHakari27.Location = New System.Drawing.Point(4, 21)
        Me.tpHakari27.Name = "tpHakari27"
        Me.tpHakari27.Size = New System.Drawing.Size(444, 587)
        Me.tpHakari27.TabIndex = 26
        Me.tpHakari27.Text = "はかり２７"
        Me.tpHakari27.UseVisualStyleBackColor = True
        '
        'lstHakari27
        '
        Me.lstHakari27.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.Rows
        Me.lstHakari27.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.None
        Me.lstHakari27.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.lstHakari27.AutoResize = False
        Me.lstHakari27.ColumnInfo = resources.GetString("lstHakari27.ColumnInfo")
        Me.lstHakari27.DropMode = C1.Win.C1FlexGrid.DropModeEnum.Manual
        Me.lstHakari27.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.lstHakari27.Font = New System.Drawing.Font("MS UI Gothic", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lstHakari27.HighLight = C1.Win.C1FlexGrid.HighLightEnum.Never
        Me.lstHakari27.Location = New System.Drawing.Point(4, 28)
        Me.lstHakari27.Name = "lstHakari27"
        Me.lstHakari27.Rows.Count = 100
        Me.lstHakari27.Rows.DefaultSize = 19
        Me.lstHakari27.Rows.MaxSize = 100
        Me.lstHakari27.Size = New System.Drawing.Size(436, 556)
        Me.lstHakari27.StyleInfo = resources.GetString("lstHakari27.StyleInfo")
        Me.lstHakari27.TabIndex = 304
        '
        'lbHakari27
        '
        Me.lbHakari27.AutoSize = True
        Me.lbHakari27.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbHakari27.Location = New System.Drawing.Point(4, 8)
        Me.lbHakari27.Name = "lbHakari27"
        Me.lbHakari27.Size = New System.Drawing.Size(288, 15)
        Me.lbHakari27.TabIndex = 303
        Me.lbHakari27.Text = "はかり名称（ひょう量、目量、マルチファンクション）"
        '
        'tpHakari28
        '
        Me.tpHakari28.AllowDrop = True
        Me.tpHakari28.Controls.Add(Me.lstHakari28)
        Me.tpHakari28.Controls.Add(Me.lbHakari28)
        Me.tpHakari28.Location = New System.Drawing.Point(4, 21)
        Me.tpHakari28.Name = "tpHakari28"
        Me.tpHakari28.Size = New System.Drawing.Size(444, 587)
        Me.tpHakari28.TabIndex = 27
        Me.tpHakari28.Text = "はかり２８"
        Me.tpHakari28.UseVisualStyleBackColor = True
        '
        'lstHakari28
        '
        Me.lstHakari28.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.Rows
        Me.lstHakari28.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.None
        Me.lstHakari28.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.lstHakari28.AutoResize = False
        Me.lstHakari28.ColumnInfo = resources.GetString("lstHakari28.ColumnInfo")
        Me.lstHakari28.DropMode = C1.Win.C1FlexGrid.DropModeEnum.Manual
        Me.lstHakari28.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.lstHakari28.Font = New System.Drawing.Font("MS UI Gothic", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lstHakari28.HighLight = C1.Win.C1FlexGrid.HighLightEnum.Never
        Me.lstHakari28.Location = New System.Drawing.Point(4, 28)
        Me.lstHakari28.Name = "lstHakari28"
        Me.lstHakari28.Rows.Count = 100
        Me.lstHakari28.Rows.DefaultSize = 19
        Me.lstHakari28.Rows.MaxSize = 100
        Me.lstHakari28.Size = New System.Drawing.Size(436, 556)
        Me.lstHakari28.StyleInfo = resources.GetString("lstHakari28.StyleInfo")
        Me.lstHakari28.TabIndex = 304
        '
        'lbHakari28
        '
        Me.lbHakari28.AutoSize = True
        Me.lbHakari28.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbHakari28.Location = New System.Drawing.Point(4, 8)
        Me.lbHakari28.Name = "lbHakari28"
        Me.lbHakari28.Size = New System.Drawing.Size(288, 15)
        Me.lbHakari28.TabIndex = 303
        Me.lbHakari28.Text = "はかり名称（ひょう量、目量、マルチファンクション）"
        '
        'tpHakari29
        '
        Me.tpHakari29.AllowDrop = True
        Me.tpHakari29.Controls.Add(Me.lstHakari29)
        Me.tpHakari29.Controls.Add(Me.lbHakari29)
        Me.tpHakari29.Location = New System.Drawing.Point(4, 21)
        Me.tpHakari29.Name = "tpHakari29"
        Me.tpHakari29.Size = New System.Drawing.Size(444, 587)
        Me.tpHakari29.TabIndex = 28
        Me.tpHakari29.Text = "はかり２９"
        Me.tpHakari29.UseVisualStyleBackColor = True
        '
        'lstHakari29
        '
        Me.lstHakari29.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.Rows
        Me.lstHakari29.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.None
        Me.lstHakari29.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.lstHakari29.AutoResize = False
        Me.lstHakari29.ColumnInfo = resources.GetString("lstHakari29.ColumnInfo")
        Me.lstHakari29.DropMode = C1.Win.C1FlexGrid.DropModeEnum.Manual
        Me.lstHakari29.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.lstHakari29.Font = New System.Drawing.Font("MS UI Gothic", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lstHakari29.HighLight = C1.Win.C1FlexGrid.HighLightEnum.Never
        Me.lstHakari29.Location = New System.Drawing.Point(4, 28)
        Me.lstHakari29.Name = "lstHakari29"
        Me.lstHakari29.Rows.Count = 100
        Me.lstHakari29.Rows.DefaultSize = 19
        Me.lstHakari29.Rows.MaxSize = 100
        Me.lstHakari29.Size = New System.Drawing.Size(436, 556)
        Me.lstHakari29.StyleInfo = resources.GetString("lstHakari29.StyleInfo")
        Me.lstHakari29.TabIndex = 304
        '
        'lbHakari29
        '
        Me.lbHakari29.AutoSize = True
        Me.lbHakari29.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbHakari29.Location = New System.Drawing.Point(4, 8)
        Me.lbHakari29.Name = "lbHakari29"
        Me.lbHakari29.Size = New System.Drawing.Size(288, 15)
        Me.lbHakari29.TabIndex = 303
        Me.lbHakari29.Text = "はかり名称（ひょう量、目量、マルチファンクション）"
        '
        'tpHakari30
        '
        Me.tpHakari30.AllowDrop = True
        Me.tpHakari30.Controls.Add(Me.lstHakari30)
        Me.tpHakari30.Controls.Add(Me.lbHakari30)
        Me.tpHakari30.Location = New System.Drawing.Point(4, 21)
        Me.tpHakari30.Name = "tpHakari30"
        Me.tpHakari30.Size = New System.Drawing.Size(444, 587)
        Me.tpHakari30.TabIndex = 29
        Me.tpHakari30.Text = "はかり３０"
        Me.tpHakari30.UseVisualStyleBackColor = True
        '
        'lstHakari30
        '
        Me.lstHakari30.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.Rows
        Me.lstHakari30.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.None
        Me.lstHakari30.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.lstHakari30.AutoResize = False
        Me.lstHakari30.ColumnInfo = resources.GetString("lstHakari30.ColumnInfo")
        Me.lstHakari30.DropMode = C1.Win.C1FlexGrid.DropModeEnum.Manual
        Me.lstHakari30.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.lstHakari30.Font = New System.Drawing.Font("MS UI Gothic", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lstHakari30.HighLight = C1.Win.C1FlexGrid.HighLightEnum.Never
        Me.lstHakari30.Location = New System.Drawing.Point(4, 28)
        Me.lstHakari30.Name = "lstHakari30"
        Me.lstHakari30.Rows.Count = 100
        Me.lstHakari30.Rows.DefaultSize = 19
        Me.lstHakari30.Rows.MaxSize = 100
        Me.lstHakari30.Size = New System.Drawing.Size(436, 556)
        Me.lstHakari30.StyleInfo = resources.GetString("lstHakari30.StyleInfo")
        Me.lstHakari30.TabIndex = 304
        '
        'lbHakari30
        '
        Me.lbHakari30.AutoSize = True
        Me.lbHakari30.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbHakari30.Location = New System.Drawing.Point(4, 8)
        Me.lbHakari30.Name = "lbHakari30"
        Me.lbHakari30.Size = New System.Drawing.Size(288, 15)
        Me.lbHakari30.TabIndex = 303
        Me.lbHakari30.Text = "はかり名称（ひょう量、目量、マルチファンクション）"
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(234, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.btnClose.Location = New System.Drawing.Point(828, 636)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(120, 43)
        Me.btnClose.TabIndex = 298
        Me.btnClose.Text = "閉じる"
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'btnAllSend
        '
        Me.btnAllSend.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(234, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.btnAllSend.Location = New System.Drawing.Point(696, 636)
        Me.btnAllSend.Name = "btnAllSend"
        Me.btnAllSend.Size = New System.Drawing.Size(120, 43)
        Me.btnAllSend.TabIndex = 302
        Me.btnAllSend.Text = "全送信"
        Me.btnAllSend.UseVisualStyleBackColor = False
        '
        'btnSend
        '
        Me.btnSend.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(234, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.btnSend.Location = New System.Drawing.Point(564, 636)
        Me.btnSend.Name = "btnSend"
        Me.btnSend.Size = New System.Drawing.Size(120, 43)
        Me.btnSend.TabIndex = 301
        Me.btnSend.Text = "選択送信"
        Me.btnSend.UseVisualStyleBackColor = False
        '
        'cmsHakari
        '
        Me.cmsHakari.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiCopy, Me.tsmiPaste})
        Me.cmsHakari.Name = "ContextMenuStrip1"
        Me.cmsHakari.ShowImageMargin = False
        Me.cmsHakari.Size = New System.Drawing.Size(103, 48)
        '
        'tsmiCopy
        '
        Me.tsmiCopy.Name = "tsmiCopy"
        Me.tsmiCopy.Size = New System.Drawing.Size(102, 22)
        Me.tsmiCopy.Text = "コピー(&C)"
        '
        'tsmiPaste
        '
        Me.tsmiPaste.Name = "tsmiPaste"
        Me.tsmiPaste.Size = New System.Drawing.Size(102, 22)
        Me.tsmiPaste.Text = "貼り付け(&P)"
        '
        'Form_Hinsyu2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(206, Byte), Integer), CType(CType(206, Byte), Integer), CType(CType(206, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(958, 686)
        Me.Controls.Add(Me.btnAllSend)
        Me.Controls.Add(Me.btnSend)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.tcHakari)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.btnUpdate)
        Me.Controls.Add(Me.btnAdd)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lstMaster)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form_Hinsyu2"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "品種設定"
        CType(Me.lstMaster, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tcHakari.ResumeLayout(False)
        Me.tpHakari1.ResumeLayout(False)
        Me.tpHakari1.PerformLayout()
        CType(Me.lstHakari1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpHakari2.ResumeLayout(False)
        Me.tpHakari2.PerformLayout()
        CType(Me.lstHakari2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpHakari3.ResumeLayout(False)
        Me.tpHakari3.PerformLayout()
        CType(Me.lstHakari3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpHakari4.ResumeLayout(False)
        Me.tpHakari4.PerformLayout()
        CType(Me.lstHakari4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpHakari5.ResumeLayout(False)
        Me.tpHakari5.PerformLayout()
        CType(Me.lstHakari5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpHakari6.ResumeLayout(False)
        Me.tpHakari6.PerformLayout()
        CType(Me.lstHakari6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpHakari7.ResumeLayout(False)
        Me.tpHakari7.PerformLayout()
        CType(Me.lstHakari7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpHakari8.ResumeLayout(False)
        Me.tpHakari8.PerformLayout()
        CType(Me.lstHakari8, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpHakari9.ResumeLayout(False)
        Me.tpHakari9.PerformLayout()
        CType(Me.lstHakari9, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpHakari10.ResumeLayout(False)
        Me.tpHakari10.PerformLayout()
        CType(Me.lstHakari10, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpHakari11.ResumeLayout(False)
        Me.tpHakari11.PerformLayout()
        CType(Me.lstHakari11, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpHakari12.ResumeLayout(False)
        Me.tpHakari12.PerformLayout()
        CType(Me.lstHakari12, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpHakari13.ResumeLayout(False)
        Me.tpHakari13.PerformLayout()
        CType(Me.lstHakari13, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpHakari14.ResumeLayout(False)
        Me.tpHakari14.PerformLayout()
        CType(Me.lstHakari14, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpHakari15.ResumeLayout(False)
        Me.tpHakari15.PerformLayout()
        CType(Me.lstHakari15, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpHakari16.ResumeLayout(False)
        Me.tpHakari16.PerformLayout()
        CType(Me.lstHakari16, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpHakari17.ResumeLayout(False)
        Me.tpHakari17.PerformLayout()
        CType(Me.lstHakari17, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpHakari18.ResumeLayout(False)
        Me.tpHakari18.PerformLayout()
        CType(Me.lstHakari18, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpHakari19.ResumeLayout(False)
        Me.tpHakari19.PerformLayout()
        CType(Me.lstHakari19, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpHakari20.ResumeLayout(False)
        Me.tpHakari20.PerformLayout()
        CType(Me.lstHakari20, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpHakari21.ResumeLayout(False)
        Me.tpHakari21.PerformLayout()
        CType(Me.lstHakari21, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpHakari22.ResumeLayout(False)
        Me.tpHakari22.PerformLayout()
        CType(Me.lstHakari22, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpHakari23.ResumeLayout(False)
        Me.tpHakari23.PerformLayout()
        CType(Me.lstHakari23, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpHakari24.ResumeLayout(False)
        Me.tpHakari24.PerformLayout()
        CType(Me.lstHakari24, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpHakari25.ResumeLayout(False)
        Me.tpHakari25.PerformLayout()
        CType(Me.lstHakari25, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpHakari26.ResumeLayout(False)
        Me.tpHakari26.PerformLayout()
        CType(Me.lstHakari26, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpHakari27.ResumeLayout(False)
        Me.tpHakari27.PerformLayout()
        CType(Me.lstHakari27, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpHakari28.ResumeLayout(False)
        Me.tpHakari28.PerformLayout()
        CType(Me.lstHakari28, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpHakari29.ResumeLayout(False)
        Me.tpHakari29.PerformLayout()
        CType(Me.lstHakari29, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpHakari30.ResumeLayout(False)
        Me.tpHakari30.PerformLayout()
        CType(Me.lstHakari30, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmsHakari.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnUpdate As System.Windows.Forms.Button
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lstMaster As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents tcHakari As System.Windows.Forms.TabControl
    Friend WithEvents tpHakari1 As System.Windows.Forms.TabPage
    Friend WithEvents tpHakari2 As System.Windows.Forms.TabPage
    Friend WithEvents tpHakari3 As System.Windows.Forms.TabPage
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents tpHakari4 As System.Windows.Forms.TabPage
    Friend WithEvents lstHakari1 As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents lbHakari1 As System.Windows.Forms.Label
    Friend WithEvents tpHakari5 As System.Windows.Forms.TabPage
    Friend WithEvents tpHakari6 As System.Windows.Forms.TabPage
    Friend WithEvents tpHakari7 As System.Windows.Forms.TabPage
    Friend WithEvents tpHakari8 As System.Windows.Forms.TabPage
    Friend WithEvents tpHakari9 As System.Windows.Forms.TabPage
    Friend WithEvents tpHakari10 As System.Windows.Forms.TabPage
    Friend WithEvents tpHakari11 As System.Windows.Forms.TabPage
    Friend WithEvents tpHakari12 As System.Windows.Forms.TabPage
    Friend WithEvents tpHakari13 As System.Windows.Forms.TabPage
    Friend WithEvents tpHakari14 As System.Windows.Forms.TabPage
    Friend WithEvents tpHakari15 As System.Windows.Forms.TabPage
    Friend WithEvents tpHakari16 As System.Windows.Forms.TabPage
    Friend WithEvents tpHakari17 As System.Windows.Forms.TabPage
    Friend WithEvents tpHakari18 As System.Windows.Forms.TabPage
    Friend WithEvents tpHakari19 As System.Windows.Forms.TabPage
    Friend WithEvents tpHakari20 As System.Windows.Forms.TabPage
    Friend WithEvents tpHakari21 As System.Windows.Forms.TabPage
    Friend WithEvents tpHakari22 As System.Windows.Forms.TabPage
    Friend WithEvents tpHakari23 As System.Windows.Forms.TabPage
    Friend WithEvents tpHakari24 As System.Windows.Forms.TabPage
    Friend WithEvents tpHakari25 As System.Windows.Forms.TabPage
    Friend WithEvents tpHakari26 As System.Windows.Forms.TabPage
    Friend WithEvents tpHakari27 As System.Windows.Forms.TabPage
    Friend WithEvents tpHakari28 As System.Windows.Forms.TabPage
    Friend WithEvents tpHakari29 As System.Windows.Forms.TabPage
    Friend WithEvents tpHakari30 As System.Windows.Forms.TabPage
    Friend WithEvents btnAllSend As System.Windows.Forms.Button
    Friend WithEvents btnSend As System.Windows.Forms.Button
    Friend WithEvents lbHakari2 As System.Windows.Forms.Label
    Friend WithEvents lbHakari3 As System.Windows.Forms.Label
    Friend WithEvents lbHakari4 As System.Windows.Forms.Label
    Friend WithEvents lbHakari5 As System.Windows.Forms.Label
    Friend WithEvents lbHakari6 As System.Windows.Forms.Label
    Friend WithEvents lbHakari7 As System.Windows.Forms.Label
    Friend WithEvents lbHakari8 As System.Windows.Forms.Label
    Friend WithEvents lbHakari9 As System.Windows.Forms.Label
    Friend WithEvents lbHakari10 As System.Windows.Forms.Label
    Friend WithEvents lbHakari11 As System.Windows.Forms.Label
    Friend WithEvents lbHakari12 As System.Windows.Forms.Label
    Friend WithEvents lbHakari13 As System.Windows.Forms.Label
    Friend WithEvents lbHakari14 As System.Windows.Forms.Label
    Friend WithEvents lbHakari15 As System.Windows.Forms.Label
    Friend WithEvents lbHakari16 As System.Windows.Forms.Label
    Friend WithEvents lbHakari17 As System.Windows.Forms.Label
    Friend WithEvents lbHakari18 As System.Windows.Forms.Label
    Friend WithEvents lbHakari19 As System.Windows.Forms.Label
    Friend WithEvents lbHakari20 As System.Windows.Forms.Label
    Friend WithEvents lbHakari21 As System.Windows.Forms.Label
    Friend WithEvents lbHakari22 As System.Windows.Forms.Label
    Friend WithEvents lbHakari23 As System.Windows.Forms.Label
    Friend WithEvents lbHakari24 As System.Windows.Forms.Label
    Friend WithEvents lbHakari25 As System.Windows.Forms.Label
    Friend WithEvents lbHakari26 As System.Windows.Forms.Label
    Friend WithEvents lbHakari27 As System.Windows.Forms.Label
    Friend WithEvents lbHakari28 As System.Windows.Forms.Label
    Friend WithEvents lbHakari29 As System.Windows.Forms.Label
    Friend WithEvents lbHakari30 As System.Windows.Forms.Label
    Friend WithEvents lstHakari2 As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents lstHakari3 As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents lstHakari4 As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents lstHakari5 As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents lstHakari6 As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents lstHakari7 As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents lstHakari8 As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents lstHakari9 As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents lstHakari10 As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents lstHakari11 As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents lstHakari12 As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents lstHakari13 As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents lstHakari14 As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents lstHakari15 As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents lstHakari16 As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents lstHakari17 As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents lstHakari18 As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents lstHakari19 As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents lstHakari20 As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents lstHakari21 As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents lstHakari22 As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents lstHakari23 As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents lstHakari24 As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents lstHakari25 As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents lstHakari26 As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents lstHakari27 As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents lstHakari28 As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents lstHakari29 As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents lstHakari30 As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents cmsHakari As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents tsmiCopy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiPaste As System.Windows.Forms.ToolStripMenuItem
End Class
