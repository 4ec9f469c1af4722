''' <summary>
''' A font of the calendar drawing (clsCalendar) with its measured size and the colours MLabl
''' writes text with: fore colour, an optional (shaded) background bar and an optional box.
''' </summary>
Public Class clsFont
    Public font As Font
    Public Height As Integer                        'Measured text height in pixels (clsCalendar.DrawInit)
    Public AvgWidth As Integer                      'Measured average character width in pixels
    Public foreColor As Color = Color.Black
    Public backColor As Color = Color.White
    Public backShadetoColor As Color = Color.White
    Public boxColor As Color = Color.Black
    Public bBox As Boolean = False                  'True draws a box around the text
    Public bBackColorShadeto As Boolean = False     'True shades the background from backColor to backShadetoColor
    Public bBackColorTransparent As Boolean = True  'True leaves the background unfilled

    Public Sub New(ByVal ISize As Integer)   'Size in points
        font = New Font(FontFamily.GenericSansSerif, ISize)
    End Sub

End Class
