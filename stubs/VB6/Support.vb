' Stands in for Microsoft.VisualBasic.Compatibility.VB6.Support (the VB6 compatibility library), which
' is not to be had here. Only the member the program calls: CopyArray.
Option Strict Off
Option Explicit On

Namespace Microsoft.VisualBasic.Compatibility.VB6

    Public Module Support

        ''' <summary>
        ''' A copy of the array: the same element type, rank and bounds, the same elements.
        ''' </summary>
        Public Function CopyArray(ByVal Src As System.Array) As System.Array
            If Src Is Nothing Then Return Nothing
            Return CType(Src.Clone(), System.Array)
        End Function

    End Module

End Namespace
