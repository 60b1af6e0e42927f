Partial Class Form_Hinsyu2
    Inherits System.Windows.Forms.Form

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
End Class
