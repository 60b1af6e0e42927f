Partial Class Form_Hinsyu2
    Inherits System.Windows.Forms.Form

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
