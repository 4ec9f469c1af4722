Namespace MDA
''' <summary>
''' Exchanges two integers in place through their ByRef arguments, holding one in a temporary.
''' </summary>
Public Class clsQp
    Public Shared Sub Swap(ByRef A As Integer, ByRef B As Integer)
        Dim T As Integer = A
        A = B
        B = T
    End Sub
End Class
End Namespace
