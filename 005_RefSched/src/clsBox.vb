''' <summary>
''' A rectangle of the calendar drawing (clsCalendar): position and size in pixels relative to the
''' calendar's LocBox, with a fill colour and an outline. Draw paints it on the calendar's
''' PlotObj (clsGlobals.Cal) through its MBar.
''' </summary>
Public Class clsBox
    Public ILeft As Integer
    Public ITop As Integer
    Public IWid As Integer
    Public IHeight As Integer
    Public IFill As Integer = 0                     '1 fills the box with IColor
    Public IColor As Color = Color.White            'Fill colour
    Public bBox As Boolean = True                   'True draws the outline
    Public bOff As Boolean = False                  'True if the box is not to be drawn
    Public boxOutlineColor As Color = Color.Black   'Outline colour

    Public Sub New()

    End Sub

    Public Sub New(ByVal ILeftI As Integer, ByVal ITopI As Integer, ByVal IHeightI As Integer, ByVal IWidI As Integer)
        ILeft = ILeftI
        ITop = ITopI
        IHeight = IHeightI
        IWid = IWidI
    End Sub

    Public ReadOnly Property IBottom() As Integer
        Get
            Return ITop + IHeight
        End Get
    End Property

    ''' <summary>
    ''' Copies the position, size and drawing settings into Dest.
    ''' </summary>
    Public Sub CopyTo(ByVal Dest As clsBox)
        Dest.ILeft = ILeft
        Dest.ITop = ITop
        Dest.IWid = IWid
        Dest.IHeight = IHeight
        Dest.IFill = IFill
        Dest.IColor = IColor
        Dest.bBox = bBox
        Dest.bOff = bOff
        Dest.boxOutlineColor = boxOutlineColor
    End Sub

    ''' <summary>
    ''' Places this box inside Outer, in absolute coordinates. No margins (percent off the left,
    ''' right, top and bottom) are set anywhere in the program, so the box takes the whole of Outer.
    ''' </summary>
    Public Sub SetAbsLeftRightTopBottomFromPercentOffLeftRightTopBottom(ByVal Outer As clsBox)
        ILeft = Outer.ILeft
        ITop = Outer.ITop
        IWid = Outer.IWid
        IHeight = Outer.IHeight
    End Sub

    ''' <summary>
    ''' Draws the box on the calendar: filled with IColor when IFill is 1, outlined when bBox.
    ''' </summary>
    Public Sub Draw()
        Cal.MBar(ILeft, ITop, IWid, IHeight, 0, 0, IFill, 0, IColor, 0, IColor, bBox, New Pen(boxOutlineColor))
    End Sub

End Class
