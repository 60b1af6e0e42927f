' Stand-in for FixedLengthString of the VB6 compatibility library, which is not to be had here.
Namespace Microsoft.VisualBasic.Compatibility.VB6
    Public Class FixedLengthString
    End Class
End Namespace
