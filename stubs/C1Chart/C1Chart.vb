' Stand-in for ComponentOne Chart, which is not to be had here.
Namespace C1.Win.C1Chart
    Public Class C1Chart
        Inherits System.Windows.Forms.Control
    End Class
End Namespace
