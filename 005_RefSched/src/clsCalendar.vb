Imports System.Drawing.Drawing2D
Imports System.IO

Public Class clsCalendar

    Public fCal As formCalendar
    Public bDrawing As Boolean      'True if a drawing is in progres
    Public bPrint As Boolean        'Set to identify the destination, screen or printer.
    Public bFormChanged As Boolean = True        'True for form objects initialized, false for printer.
    Public bFullForm As Boolean     'True if map or form in a whole page, even if just the plot is drawn.
    Public bLayerFillTypes As Boolean   'True when using GDI+ layering to write backcolor first, then fore color.
    Public LastDrawn As DateTime    'Time when the last drawing was completed
    Public TimeLapse As TimeSpan    'Time difference between current time and when the last drawing was completed
    Public ReDrawTimeLapse As Double = 0.1    'Seconds that must elapse before executing another drawing.

    Public myBitmap As Bitmap       'A bitmap to plot the frame
    Public PlotObj As Graphics      'A graphics object to drawing onto

    Public ICH As Integer           'Actual height of base font chars
    Public ICW As Integer           'Actual width of base font chars
    Public IPH As Integer           'Height of printer page in pixels
    Public IPW As Integer           'Width of printer page in pixels

    Public IDepthUp As Integer      '3D depth, to draw a bar graph boxs such that they have a 3D look
    Public IDepthRight As Integer   '3D depth, to draw a bar graph boxs such that they have a 3D look
    Public IGradientDirection As Integer    'For a 3D look in a gradient fill, the bars can be shaded by direction
    Public NFrameRows As Integer    'The number or rows to display in the frame

    Public IYear As Integer         'Container for single Year to be displayed.
    Public ICurrentX As Integer     'Variable to hold the cuttent X coodrinate for plotting Text
    Public ICurrentY As Integer     'Variable to hold the cuuretn Y coordinate for ploting text
    Public OutlinePen As Pen        'Global pen used for Draw Rectangle.
    Public mBrush As Brush          'An object used to determine the fill color of the drawing
    Public OutLineColor As Color    'Color to be used to draw object outlines
    Public ScreenBox As New clsBox  'Outer usable drawing area on screen
    Public PrintBox As New clsBox   'Outer usable drawing area on printer
    Public DisplayBox As New clsBox 'Used to hold calculated parms of above boxes
    Public LocBox As New clsBox     'Coordinates of the usable space for the current plot
    Public CalBox As New clsBox     'Outer most box
    Public FrameBox As New clsBox   'Calendar Month View frame outer area 
    Public ScreenLocBox As New clsBox   'Screen Local box for the plot.
    Public HeadingBox As New clsBox 'Box for leading heading

    Public fntText As New clsFont(8)    'Container and methods for GDI font used in drawing
    Public fntBase As New clsFont(14)   'Container and methods for GDI font used in drawing
    Public fntPageHeading As New clsFont(20)    'Container and methods for GDI font used in drawing

    Public strHTit As String        'String to hold the heading
    ''' <summary>
    ''' Indexes 1 to 42 hold up to 6 rows of 7 day cells. Index 0 is never used.
    ''' </summary>
    Public DayBox(42) As clsBox     'Array of all boxes used for adding info
    Public dtFirstOfMonth As Date   'Selected Date that's first of its Month
    Public dtCurDisplayMonth As Date 'For user, currently selected Month
    Public dtFirstSched As Date     'Start of actual game play
    Public dtLastSched As Date      'End of acctual 
    Public IFirstMonth As Integer   'Numeric month for first game
    Public ILastMonth As Integer    'Numeric month for last game
    Public IMonth As Integer        'Selected Month to be displayed
    Public NMonths As Integer       'Quantity of months scheduled
    Public IFirstDayScheduled As Integer 'Day of the month of the first of the selected month
    Public IFirstDayofWeek As Integer 'Day of the week (1 to 7) of the first of the selected month
    Public NDays As Integer         'Days within the period

    ''' <summary>
    ''' The month names are listed twice so that strMonths(IMonth - 1) still works when IMonth runs
    ''' past 12 after a year wrap.
    ''' </summary>
    Public strMonths() As String = {"January", "February",
                           "March", "April", "May", "June",
                           "July", "August", "September", "October",
                           "November", "December", "January", "February",
                           "March", "April", "May", "June",
                           "July", "August", "September", "October",
                           "November", "December"}
    Public strDays() As String = {"Sunday", "Monday", "Tuesday", "Wednesday", "Thursday",
                                  "Friday", "Saturday"}

    Public G As clsGame
    Public CalGames As New ArrayList
    Public strCalFile As String = ""
    Public bShowCal As Boolean = True
    Private bCalDrawn As Boolean    'True once DrawCalendar has completed a full drawing


    Sub New()   'Constructor
        fCal = New formCalendar
        InitialSize()

    End Sub


    Sub DrawCalendar()

        bCalDrawn = False

        ' A referee selection wins over a team selection. Site is the fallback even when no site
        ' is chosen.
        If fCal.ddlGamesRef.SelectedIndex > 0 Then
            SchedType = "Ref"
        ElseIf fCal.ddlGamesTeam.SelectedIndex > 0 Then
            SchedType = "Team"
        Else
            SchedType = "Site"
        End If

        'Initialize the Arraylist with just the games we need to draw
        GetGames(CalGames)

        If Not SetDrawObj() Then
            Exit Sub
        End If

        If Not DrawInit() Then
            Exit Sub
        End If

        DrawHeading()
        DrawFrame()
        bCalDrawn = True

        Showform()

    End Sub

    Sub ShowCalHtml()

        ' With bShowCal off, nothing is drawn or exported.
        If Not bShowCal Then Exit Sub

        DrawCalendar()

        fCal.ExportCal(False, True, False)
        bCalExported = True
        fCal.WebBrowser.Navigate(strCalFile)
        ' An empty export path clears the games label.
        If strCalFile.Length = 0 Then
            fCal.lblGamesGridTitle.Text = ""
        End If

    End Sub

    Public Sub WriteCalendarHtml(ByVal CalHtmlFile As String)

        Dim Sw As StreamWriter = Nothing
        Try
            ' The file is opened before drawing, and DrawCalendar refreshes DayBox, strHTit and
            ' the month values that the HTML writers read.
            Sw = New StreamWriter(CalHtmlFile)

            'Initialize the Arraylist with just the games we need to draw
            DrawCalendar()
            If Not bCalDrawn Then
                Sw.Dispose()
                Exit Sub
            End If

            WriteHeadingHtml(Sw)
            WriteFrameHtml(Sw)

            Sw.Dispose()
            Application.DoEvents()

        Catch ex As Exception
            If Sw IsNot Nothing Then Sw.Dispose()
            MessageBox.Show("Problem writing Calendar file: " & CalHtmlFile & vbCrLf & vbCrLf &
                            ex.Message, "Problem writing Calendar file",
                            MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try

    End Sub


    Function DrawInit() As Boolean

        Dim strText As String = "ABCDE12345"
        OutlinePen = New Pen(OutLineColor)

        'Font setup
        fntText.Height = PlotObj.MeasureString(strText, fntText.font).Height
        ' Average character width is the width of the 10-character sample divided by 10.
        fntText.AvgWidth = PlotObj.MeasureString(strText, fntText.font).Width / 10
        fntBase.Height = PlotObj.MeasureString(strText, fntBase.font).Height
        fntBase.AvgWidth = PlotObj.MeasureString(strText, fntBase.font).Width / 10
        fntPageHeading.Height = PlotObj.MeasureString(strText, fntPageHeading.font).Height
        fntPageHeading.AvgWidth = PlotObj.MeasureString(strText, fntPageHeading.font).Width / 10

        ICH = fntBase.Height
        ICW = fntBase.AvgWidth

        If bPrint Then
            PrintBox.CopyTo(DisplayBox)
        Else
            ' One pixel is kept back so the outline's right and bottom edges fall inside the
            ' bitmap. IDisplayTop is the strip above the drawing area that the bitmap also leaves
            ' out.
            ScreenBox.IWid = fCal.ClientSize.Width - 1
            ScreenBox.IHeight = fCal.ClientSize.Height - 1 - fCal.IDisplayTop
            ScreenBox.ILeft = 0
            ScreenBox.ITop = 0
            ScreenBox.CopyTo(DisplayBox)
        End If

        IPW = DisplayBox.IWid
        IPH = DisplayBox.IHeight
        Dim ILeft As Integer = DisplayBox.ILeft
        Dim ITop As Integer = DisplayBox.ITop

        If bFullForm Then
            DisplayBox.CopyTo(LocBox)
        Else
            LocBox.SetAbsLeftRightTopBottomFromPercentOffLeftRightTopBottom(DisplayBox)
        End If

        If Not bPrint Then LocBox.CopyTo(ScreenLocBox)


        LocBox.CopyTo(CalBox)
        CalBox.ILeft = 0
        CalBox.ITop = 0

        ' Leaves a margin of three base-font line heights on each side. Example: ICH = 20 gives a
        ' 60-pixel inset, and a frame 120 pixels narrower than CalBox.
        Dim IInset As Integer = 3 * ICH

        FrameBox.ILeft = IInset
        FrameBox.ITop = IInset
        FrameBox.IWid = CalBox.IWid - (IInset + IInset)
        FrameBox.IHeight = CalBox.IHeight - (IInset + IInset)

        ' When LocBox is off, no outer box is drawn.
        If LocBox.bOff Then
        Else
            If Not CalBox.bOff Then
                CalBox.Draw()
            Else
                Dim Box As New clsBox
                Box.bBox = True
                Box.boxOutlineColor = Color.White
                Box.IWid = CalBox.IWid
                Box.IHeight = CalBox.IHeight
                Box.Draw()
            End If
        End If


        ' With no games, the span falls back to the current month only.
        dtFirstSched = New Date(Now.Year, Now.Month, 1)
        dtLastSched = dtFirstSched

        ' Takes the first and last items as the schedule span, so this relies on CalGames being in
        ' date order.
        If CalGames.Count > 0 Then
            G = CType(CalGames.Item(0), clsGame)
            dtFirstSched = G.GameDate
            G = CType(CalGames.Item(CalGames.Count - 1), clsGame)
            dtLastSched = G.GameDate
        End If

        IYear = dtFirstSched.Year
        IFirstMonth = dtFirstSched.Month
        ILastMonth = dtLastSched.Month
        Dim Ref As clsRef

        ' The month names table covers only two years, so longer spans are refused before IMonth
        ' is used as an index.
        If DateDiff(DateInterval.Month, dtFirstSched, dtLastSched) > 12 Then
            MessageBox.Show("Scheduled Timespan exceeds limit of 12 months. Please remove " &
                            "old games to use this feature.", "Scheduled Timespan exceeded.",
                            MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return False

        End If

        ' A schedule that crosses the year end keeps counting past 12. Example: September to March
        ' gives ILastMonth = 3 + 12 = 15 and NMonths = 15 - 9 + 1 = 7.
        If dtLastSched.Year > dtFirstSched.Year Then ILastMonth += 12
        NMonths = ILastMonth - IFirstMonth + 1

        'Set the current month to the first if it is not valid.
        If IMonth < IFirstMonth Or IMonth > ILastMonth Then IMonth = IFirstMonth

        If IMonth > 12 Then
            dtFirstOfMonth = New Date(IYear + 1, IMonth - 12, 1)
        Else
            dtFirstOfMonth = New Date(IYear, IMonth, 1)
        End If

        ' This is always 1, since dtFirstOfMonth is built with day 1.
        IFirstDayScheduled = dtFirstOfMonth.Day
        ' DayOfWeek counts Sunday as 0, so adding 1 gives 1 to 7. That equals the index of the
        ' first-of-month cell in the top row of DayBox.
        IFirstDayofWeek = dtFirstOfMonth.DayOfWeek + 1
        NDays = Date.DaysInMonth(dtFirstOfMonth.Year, dtFirstOfMonth.Month)
        ' Number of week rows needed, i.e. (IFirstDayofWeek - 1 + NDays) rounded up to a multiple
        ' of 7. Example: a 31-day month starting Saturday gives (7 + 31 + 5) \ 7 = 6 rows, and a
        ' 28-day month starting Sunday gives (1 + 28 + 5) \ 7 = 4, so the result is always 4 to 6.
        NFrameRows = (IFirstDayofWeek + NDays + 5) \ 7
        ' From here on IYear is the year of the displayed month, not of the first game. DrawFrame
        ' and WriteFrameHtml pair it with IMonth - 12 and must not add a year again.
        IYear = dtFirstOfMonth.Year

        fCal.btnPrevMonth.Enabled = True
        fCal.btnNextMonth.Enabled = True

        If IMonth = IFirstMonth Then fCal.btnPrevMonth.Enabled = False
        If IMonth = ILastMonth Then fCal.btnNextMonth.Enabled = False

        ' ILoadedGames stays 0 while the month list is cleared, refilled and its selection set,
        ' and goes back to 1 afterwards.
        fCal.ILoadedGames = 0
        fCal.ddlGamesMonth.Items.Clear()
        If CalGames.Count > 0 Then
            For i = IFirstMonth To ILastMonth
                fCal.ddlGamesMonth.Items.Add(strMonths(i - 1))
            Next
            ' The list starts at IFirstMonth, so the offset from it is the item index.
            fCal.ddlGamesMonth.SelectedIndex = IMonth - IFirstMonth
        End If
        fCal.ILoadedGames = 1

        'Default Heading 
        strHTit = strMonths(IMonth - 1) & " " & IYear.ToString
        If fCal.ddlGamesRef.Text <> "ALL" Or
                fCal.ddlGamesTeam.Text <> "ALL" Or
                fCal.ddlGamesSite.Text <> "ALL" Then

            strHTit &= " - " & DBPrefs.Sport & " Schedule for "

            If fCal.ddlGamesRef.Text <> "ALL" Then
                XRefs.FindItemWithText(fCal.ddlGamesRef.Text, Ref)
                strHTit &= " Ref: " & Ref.NameFL & ", "
            End If
            If fCal.ddlGamesTeam.Text <> "ALL" Then
                strHTit &= " Team: " & fCal.ddlGamesTeam.Text & ", "
            End If
            If fCal.ddlGamesSite.Text <> "ALL" Then
                XSites.FindItemWithGameSiteText(fCal.ddlGamesSite.Text, Si)
                strHTit &= " Site: " & Si.Text & ", "
            End If
            ' Drops the trailing ", " left by the last filter part.
            strHTit = strHTit.Substring(0, strHTit.Length - 2)
        End If

        HeadingBox.IHeight = fntPageHeading.Height
        Dim Iwid As Integer = PlotObj.MeasureString(strHTit, fntPageHeading.font).Width
        HeadingBox.IWid = PlotObj.MeasureString(strHTit, fntPageHeading.font).Width
        ' Centres the heading across the calendar width.
        HeadingBox.ILeft = (CalBox.IWid - HeadingBox.IWid) / 2
        DrawInit = True

    End Function

    Sub DrawHeading()

        MLabl(strHTit, HeadingBox.ILeft, HeadingBox.IBottom, 1, fntPageHeading)

    End Sub


    Sub WriteHeadingHtml(ByVal Sw As StreamWriter)

        Sw.WriteLine("<h2>" & strHTit & "</h2>")

    End Sub

    Sub DrawFrame()

        Dim iRow As Integer
        Dim iCol As Integer
        Dim iPass As Integer
        Dim iColWid As Integer
        Dim iRowHeight As Integer
        Dim iBox As Integer
        Dim iDay As Integer
        Dim iGameOfDay As Integer
        Dim iGamesInMonth As Integer
        Dim Ref As New clsRef
        Dim Team As New clsTeam
        Dim bStartedMonth As Boolean
        Dim dtThisDay As Date
        Dim ThisDaysGames As New ArrayList

        ' NFrameRows is never below 4, so the division is safe.
        iColWid = CInt(FrameBox.IWid / 7)
        iRowHeight = CInt(FrameBox.IHeight / NFrameRows)

        XRefs.FindItemWithText(fCal.ddlGamesRef.Text, Ref)
        XTeams.FindItemWithText(fCal.ddlGamesTeam.Text, Team)

        ' Pass 1 shades the days that have games, and pass 2 writes the game lines on top. Both
        ' passes rebuild the boxes and the day count from scratch.
        For iPass = 1 To 2    'Draw one copy of the boxes, then overlay the games.
            iBox = 0      'Calendar box count
            iGamesInMonth = 0      'Number of games in the month
            iDay = 0      'Calendar Day number within the month
            bStartedMonth = False

            For iRow = 0 To NFrameRows - 1
                For iCol = 0 To 6
                    iBox += 1
                    DayBox(iBox) = New clsBox(FrameBox.ILeft + iCol * iColWid, FrameBox.ITop + iRow * iRowHeight, iRowHeight, iColWid)
                    DayBox(iBox).IFill = 0
                    DayBox(iBox).IColor = Color.White
                    DayBox(iBox).Draw()

                    If iRow = 0 Then
                        ' MLabl with IRel 1 subtracts the font height, so the day names sit just
                        ' above the top row.
                        MLabl(strDays(iCol), DayBox(iBox).ILeft, DayBox(iBox).ITop, 1, fntBase)
                    End If

                    ' The month starts at the cell whose index matches the weekday of the 1st. The
                    ' check runs before the increment, so numbering stops after day NDays.
                    If iBox = IFirstDayofWeek Then bStartedMonth = True
                    If iDay >= NDays Then bStartedMonth = False
                    If bStartedMonth Then
                        iDay += 1
                        MLabl(iDay.ToString, DayBox(iBox).ILeft, DayBox(iBox).ITop + ICH, 1, fntBase)
                        If IYear > 0 And IMonth > 0 And iDay > 0 Then
                            If IMonth > 12 Then
                                dtThisDay = New Date(IYear, IMonth - 12, iDay)
                            Else
                                dtThisDay = New Date(IYear, IMonth, iDay)
                            End If

                            ThisDaysGames.Clear()
                            ' Stops at the first game after this day. Games out of date order
                            ' would be missed.
                            For Each G In CalGames
                                If G.GameDate.Date = dtThisDay Then
                                    ThisDaysGames.Add(G)
                                ElseIf G.GameDate.Date > dtThisDay Then
                                    Exit For
                                End If
                            Next

                            iGameOfDay = 0

                            ' After pass 2, IFill stays 1 on every game day. WriteFrameHtml reads
                            ' it to colour the HTML cells, so DrawFrame must run first.
                            If ThisDaysGames.Count > 0 Then
                                DayBox(iBox).IFill = 1
                            End If
                            If iPass = 1 Then
                                If ThisDaysGames.Count > 0 Then
                                    DayBox(iBox).IColor = Color.AliceBlue
                                    DayBox(iBox).Draw()
                                End If

                            Else
                                'GET ALL GAMES FOR THIS DAY
                                For Each G In ThisDaysGames
                                    iGameOfDay += 1
                                    ' False selects the screen form of the game text; the HTML
                                    ' writer passes True.
                                    MLabl(G.CalText(False, Ref, Team), DayBox(iBox).ILeft, DayBox(iBox).ITop + ICH + (fntText.Height * iGameOfDay), 1, fntText)
                                    iGamesInMonth += 1
                                Next

                            End If
                        End If

                    End If

                Next
            Next
        Next
        ' This counts every game loaded for the filter, not just those in the displayed month.
        fCal.lblGamesGridTitle.Text = "Total Games: " & CalGames.Count.ToString
    End Sub

    Sub WriteFrameHtml(ByVal Sw As StreamWriter)

        Dim iRow As Integer
        Dim iCol As Integer
        Dim iColWid As Integer
        Dim iRowHeight As Integer
        Dim iBox As Integer
        Dim iDay As Integer
        Dim iGameOfDay As Integer
        Dim iGamesInMonth As Integer
        Dim Ref As New clsRef
        Dim Team As New clsTeam
        Dim bStartedMonth As Boolean
        Dim dtThisDay As Date
        Dim ThisDaysGames As New ArrayList

        iColWid = CInt(FrameBox.IWid / 7)
        iRowHeight = CInt(FrameBox.IHeight / NFrameRows)

        XRefs.FindItemWithText(fCal.ddlGamesRef.Text, Ref)
        XTeams.FindItemWithText(fCal.ddlGamesTeam.Text, Team)

        iBox = 0      'Calendar box count
        iGamesInMonth = 0      'Number of games in the month
        iDay = 0      'Calendar Day number within the month
        bStartedMonth = False

        Sw.WriteLine("<table width='100%' border='1'>")

        For iRow = 0 To NFrameRows - 1

            ' Write the current Year/Month tableheader row
            If iRow = 0 Then
                Sw.Write("<tr>")
                For iCol = 0 To 6
                    Sw.Write("<th valign='top' width='14%'>" & strDays(iCol) & "</th>")
                Next
                Sw.Write("</tr>")
                Sw.WriteLine()
            End If

            Sw.Write("<tr>")

            For iCol = 0 To 6

                iBox += 1

                ' Reads the shading left by DrawFrame before the box is replaced below. Swapping
                ' these steps would leave every cell unshaded.
                If DayBox(iBox).IFill = 0 Then
                    Sw.Write("<td valign='top'>")
                Else
                    Sw.Write("<td valign='top' bgcolor='AliceBlue'>")
                End If

                'Find the beginning of the month
                DayBox(iBox) = New clsBox(FrameBox.ILeft + iCol * iColWid, FrameBox.ITop + iRow * iRowHeight, iRowHeight, iColWid)
                DayBox(iBox).IFill = 0
                DayBox(iBox).IColor = Color.White

                If iBox = IFirstDayofWeek Then bStartedMonth = True
                If iDay >= NDays Then bStartedMonth = False
                If bStartedMonth Then
                    iDay += 1
                    Sw.Write("<b>" & iDay.ToString & "</b><br />")
                    If IYear > 0 And IMonth > 0 And iDay > 0 Then
                        If IMonth > 12 Then
                            dtThisDay = New Date(IYear, IMonth - 12, iDay)
                        Else
                            dtThisDay = New Date(IYear, IMonth, iDay)
                        End If

                        ThisDaysGames.Clear()
                        For Each G In CalGames
                            If G.GameDate.Date = dtThisDay Then
                                ThisDaysGames.Add(G)
                            ElseIf G.GameDate.Date > dtThisDay Then
                                Exit For
                            End If
                        Next

                        iGameOfDay = 0

                        ' Write all the cal items
                        If ThisDaysGames.Count > 0 Then
                            Sw.Write("<ol>")
                            For Each G In ThisDaysGames
                                iGameOfDay += 1
                                Sw.Write("<li>" & G.CalText(True, Ref, Team) & "</li>")
                                iGamesInMonth += 1
                            Next
                            Sw.Write("</ol>")
                        End If

                    End If

                Else
                    Sw.Write("&nbsp;")

                End If

                ' Close current cell row
                Sw.Write("</td>")
            Next

            ' Close current table row
            Sw.Write("</tr>")
            Sw.WriteLine()
        Next

        Sw.WriteLine("</table>")
        ' Shows games in this month against all games loaded for the filter.
        Sw.WriteLine("Games this Month: (" & iGamesInMonth.ToString & " / " & CalGames.Count.ToString & ")")

        ' The writer is closed here, so this must be the last write. The later Dispose in
        ' WriteCalendarHtml acts on a closed writer.
        Sw.Close()

    End Sub

    Sub MLine(ByVal ILeftI As Integer, ByVal ITopI As Integer, ByVal IWid As Integer, ByVal IHght As Integer, ByVal mPen As Pen)

        ILeftI = LocBox.ILeft + ILeftI
        ITopI = LocBox.ITop + ITopI

        PlotObj.DrawLine(mPen, ILeftI, ITopI, ILeftI + IWid, ITopI + IHght)

    End Sub

    Sub MBar(ByVal ILeftI As Integer, ByVal ITopI As Integer, ByVal IWidI As Integer, ByVal IHghtI As Integer,
             ByVal IDepthUp As Integer, ByVal IDepthRight As Integer, ByVal IFill As Integer, ByVal I3dF As Integer,
             ByVal mcolor As Color, ByVal IShade As Integer, ByVal cShadeto As Color, ByVal bBox As Boolean, ByVal oPen As Pen)

        Dim p(6) As Point
        Dim cColor As Color = mcolor
        Dim cLineColor As Color = Color.DarkGray
        Dim ILeft As Integer = LocBox.ILeft + ILeftI
        Dim ITop As Integer = LocBox.ITop + ITopI

        Dim IH, Iw As Integer

        IH = IHghtI
        Iw = IWidI
        mBrush = New SolidBrush(mcolor)

        ' A negative height is made positive and the top moved up by that amount, so the rectangle
        ' covers the same area.
        If IHghtI < 0 Then IHghtI = -IHghtI : IH = IHghtI : ITopI -= IH : ITop -= IH
        ' A negative width likewise moves the left edge so the width can be positive.
        If Iw < 0 Then Iw = -IWidI : ILeftI -= Iw : ILeft -= Iw

        If I3dF = 1 Then    'If 3D is ok and fill is canceled, then...
            'On a color draw, draw the abox with the adjusted left, top width, and height.
            PlotObj.DrawRectangle(oPen, ILeft, ITop, Iw, IH)

            ' Points 1 to 4 outline the right-side face, and point 5 repeats point 1 to close it.
            ' MPolygon reads from index 1, so p(0) is unused.
            p(1).X = ILeftI + Iw
            p(1).Y = ITopI + IH
            p(2).X = ILeftI + Iw + IDepthRight
            p(2).Y = ITopI + IH - IDepthUp
            p(3).X = ILeftI + Iw + IDepthRight
            p(3).Y = ITopI - IDepthUp
            p(4).X = ILeftI + Iw
            p(4).Y = ITopI
            p(5).X = p(1).X
            p(5).Y = p(1).Y
            MPolygon(5, p, oPen, cColor, IFill, 1, cLineColor, 2)

            ' Top face, offset up and right by the 3D depths.
            p(1).X = ILeftI
            p(1).Y = ITopI
            p(2).X = ILeftI + Iw
            p(2).Y = ITopI
            p(3).X = ILeftI + Iw + IDepthRight
            p(3).Y = ITopI - IDepthUp
            p(4).X = ILeftI + IDepthRight
            p(4).Y = ITopI - IDepthUp
            p(5).X = p(1).X
            p(5).Y = p(1).Y
            MPolygon(5, p, oPen, cColor, IFill, 1, cLineColor, 1)

        End If

        If IFill = 1 Then
            If IShade = 0 Then
                PlotObj.FillRectangle(mBrush, ILeft, ITop, Iw, IH)
            Else
                p(1).X = ILeftI
                p(1).Y = ITopI + IH
                p(2).X = ILeftI + Iw
                p(2).Y = ITopI + IH
                p(3).X = ILeftI + Iw
                p(3).Y = ITopI
                p(4).X = ILeftI
                p(4).Y = ITopI
                p(5).X = p(1).X
                p(5).Y = p(1).Y
                ' Without a box outline, a transparent pen keeps the polygon edge from showing.
                oPen = IIf(bBox, oPen, New Pen(Color.Transparent))
                MPolygon(5, p, oPen, mcolor, IFill, IShade, cShadeto, IGradientDirection)
            End If
        End If
        'If you changed the left and top, then draw the box again
        If bBox Then PlotObj.DrawRectangle(oPen, ILeft, ITop, Iw, IH)

    End Sub

    Sub MPolygon(ByVal N As Integer, ByRef Pnts() As Point, ByVal mPen As Pen,
                 ByVal mcolor As Color, ByVal IFill As Integer, ByVal IShade As Integer,
                 ByVal cShadeto As Color, ByVal IShadeDirection As Integer)

        Dim ILoc(N - 1) As Point
        Dim ILowX, ILowY, IHighX, IHighY As Integer
        Dim LocBrush As Brush

        ' With layering, the brush last set on mBrush is reused and no gradient is built.
        If bLayerFillTypes Then
            LocBrush = mBrush
        Else
            LocBrush = New SolidBrush(mcolor)
        End If

        For i As Integer = 1 To N
            ILoc(i - 1).X = LocBox.ILeft + Pnts(i).X
            ILoc(i - 1).Y = LocBox.ITop + Pnts(i).Y
            ' The first point seeds the bounding minimum and maximum, and later points widen them.
            If i = 1 Or ILoc(i - 1).X < ILowX Then ILowX = ILoc(i - 1).X
            If i = 1 Or ILoc(i - 1).Y < ILowY Then ILowY = ILoc(i - 1).Y
            If i = 1 Or ILoc(i - 1).X > IHighX Then IHighX = ILoc(i - 1).X
            If i = 1 Or ILoc(i - 1).Y > IHighY Then IHighY = ILoc(i - 1).Y
        Next

        If IFill = 1 Then
            If IShade = 1 Then
                Dim pTo, pFrom As Point
                Select Case IShadeDirection
                    Case 1
                        'Top to bottom
                        pTo = New Point(ILowX, IHighY)
                        pFrom = New Point(ILowX, ILowY)
                    Case 2 'Left to Right
                        pTo = New Point(ILowX, ILowY)
                        pFrom = New Point(IHighX, ILowY)
                    Case 3 'Top Left to Bottom Right
                        pTo = New Point(ILowX, IHighY)
                        pFrom = New Point(IHighX, ILowY)
                    Case 4 'Top Right to Bottom Left
                        pTo = New Point(IHighX, IHighY)
                        pFrom = New Point(ILowX, ILowY)
                    Case Else
                        pTo = New Point(ILowX, IHighY)
                        pFrom = New Point(ILowX, ILowY)
                End Select
                ' A gradient needs two distinct end points, so a flat shape keeps the solid brush.
                If Not bLayerFillTypes And Not pTo.Equals(pFrom) Then
                    LocBrush = New LinearGradientBrush(pTo, pFrom, mcolor, cShadeto)
                End If
            End If
            PlotObj.FillPolygon(LocBrush, ILoc)
        End If
        PlotObj.DrawPolygon(mPen, ILoc)

    End Sub

    Sub MLabl(ByVal strTxt As String, ByVal IXPosI As Integer, ByVal IYPosI As Integer, ByVal IRel As Integer, ByVal mFont As clsFont)
        Dim IWid As Integer

        'Position the text relative to X and Y, and write it in the current font.
        'Does not stop printing when it reaches the end of page, text can be
        'printed off the page.

        'IRel                       IRel
        'If 0 then (XPos,YPos) is   7      1      2
        'the lower left corner of         
        'the text                 8   (XPOS)   0

        'If 1 then (XPos,YPos) is
        'the upper left corner of
        'the text

        'If 2 then (XPos,YPos) is   6      5      4
        'the lower center of
        'the text

        'If 3 then (XPos,YPos) is
        'the upper center of        
        'the text

        'If 4 then (XPos,YPos) is
        'the lower right
        'of the text

        'If 5 then (XPos,YPos) is
        'the right center of
        'the text

        'If 6 then (XPos,YPos) is
        'the center of the text

        'If 7 then (XPos,YPos) is
        'the upper right of
        '  the text

        'If 8 then (XPos,YPos) is
        'the left center of
        ' the text

        Dim ILeft, ITop As Integer
        ILeft = LocBox.ILeft
        ITop = LocBox.ITop

        ' Callers pass coordinates relative to LocBox, and this converts them to absolute ones.
        IXPosI = LocBox.ILeft + IXPosI
        IYPosI = LocBox.ITop + IYPosI

        IWid = PlotObj.MeasureString(strTxt, mFont.font).Width

        If IRel = 0 Then
            ICurrentX = IXPosI
            ICurrentY = IYPosI
        ElseIf IRel = 1 Then
            ICurrentX = IXPosI
            ICurrentY = IYPosI - mFont.Height
        ElseIf IRel = 2 Then
            ICurrentX = IXPosI - IWid / 2
            ICurrentY = IYPosI
        ElseIf IRel = 3 Then
            ICurrentX = IXPosI - IWid / 2
            ICurrentY = IYPosI - mFont.Height
        ElseIf IRel = 4 Then
            ICurrentX = IXPosI - IWid
            ICurrentY = IYPosI - mFont.Height / 2
        ElseIf IRel = 5 Then
            ICurrentX = IXPosI
            ICurrentY = IYPosI - mFont.Height / 2
        ElseIf IRel = 6 Then
            ICurrentX = IXPosI - IWid / 2
            ICurrentY = IYPosI - mFont.Height / 2
        ElseIf IRel = 7 Then
            ICurrentX = IXPosI - IWid
            ICurrentY = IYPosI - mFont.Height
        ElseIf IRel = 8 Then
            ICurrentX = IXPosI - IWid
            ICurrentY = IYPosI
        End If

        Dim IShade, IFill As Integer
        ' The background bar is filled only when the font's back colour is not transparent.
        IShade = IIf(mFont.bBackColorShadeto, 1, 0)
        IFill = IIf(mFont.bBackColorTransparent, 0, 1)

        ' Passes the position back as LocBox-relative because MBar adds the LocBox offset again.
        MBar(ICurrentX - ILeft, ICurrentY - ITop, IWid, mFont.Height, 0, 0, IFill, 0, mFont.backColor, IShade,
             mFont.backShadetoColor, mFont.bBox, New Pen(mFont.boxColor))

        mBrush = New SolidBrush(mFont.foreColor)
        PlotObj.DrawString(strTxt, mFont.font, mBrush, ICurrentX, ICurrentY)

    End Sub

    Function SetDrawObj() As Boolean
        Try
            ' Refuses a second drawing while one is in progress.
            If bDrawing Then Return False
            bDrawing = True
            ' When printing, PlotObj is used as it was already set; only the screen path makes a
            ' new bitmap.
            If Not bPrint Then
                'Create the bitmap for drawing, and set the drawing object.
                If fCal.WindowState = FormWindowState.Minimized Then
                    bDrawing = False : Return False
                End If
                Try
                    myBitmap = New Bitmap(fCal.ClientSize.Width, fCal.ClientSize.Height - fCal.IDisplayTop)
                    PlotObj = Graphics.FromImage(myBitmap)
                Catch
                    bDrawing = False : Return False
                End Try
            End If

            PlotObj.Clear(Color.White)
            LastDrawn = DateTime.Now
            bDrawing = False
            Return True
        Catch ex As Exception
            MessageBox.Show("Problem with the SetDrawObj: " & ex.Message)
            bDrawing = False
            Return False
        End Try
    End Function

    Function JustDrawn() As Boolean
        TimeLapse = DateTime.Now.Subtract(LastDrawn)
        ' Reports true for calls made within ReDrawTimeLapse (0.1 s by default) of the last
        ' completed setup.
        If TimeLapse < TimeSpan.FromSeconds(ReDrawTimeLapse) Then
            Return True
        Else
            Return False
        End If
    End Function

    Sub InitialSize()

        Dim MonitorDim As Rectangle = Screen.PrimaryScreen.Bounds
        ' The window takes 80% of the primary screen each way. The 10% offsets below centre it.
        fCal.Width = MonitorDim.Width * 0.8 'This startup window will be 80% of the width
        fCal.Height = MonitorDim.Height * 0.8 'This startup window will be 80% of the Height
        fCal.StartPosition = FormStartPosition.CenterScreen
        fCal.Left = MonitorDim.Width * 0.1
        fCal.Top = MonitorDim.Height * 0.1

    End Sub

    Sub Showform()
        If fCal Is Nothing Then fCal = New formCalendar
        fCal.MyShow()
        fCal.BringToFront()
    End Sub

    Sub GetGames(ByVal CalGames As ArrayList)

        CalGames.Clear()

        fCal.LoadSelectorsGames()
        fCal.LoadTableGames()

        Dim ID As Integer

        For Each row As DataRow In fCal.TblGames.Rows
            ' Column 0 of the games table holds the game ID.
            ID = Convert.ToInt32(row.Item(0))
            ' G is the shared class field and is reused for each game looked up.
            XGames.GetItem(ID, G)
            CalGames.Add(G)
        Next


    End Sub

End Class
