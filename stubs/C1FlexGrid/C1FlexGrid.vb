' Stand-in for ComponentOne FlexGrid, which is not to be had here.
Namespace C1.Win.C1FlexGrid
    Public Class C1FlexGrid
        Inherits System.Windows.Forms.Control
        Public Event CellChanged As RowColEventHandler
        Public Event AfterEdit As RowColEventHandler
        Public Event BeforeEdit As RowColEventHandler
        Public Event SelChange As EventHandler
        Public Event BeforeMouseDown As BeforeMouseDownEventHandler
    End Class
    Public Delegate Sub RowColEventHandler(sender As Object, e As RowColEventArgs)
    Public Delegate Sub BeforeMouseDownEventHandler(sender As Object, e As BeforeMouseDownEventArgs)
    Public Class RowColEventArgs
        Inherits EventArgs
    End Class
    Public Class BeforeMouseDownEventArgs
        Inherits EventArgs
    End Class
    Public Class CellStyle
    End Class
    Public Class CellRange
    End Class
End Namespace
