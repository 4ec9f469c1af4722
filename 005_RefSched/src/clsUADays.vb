''' <summary>
''' Represents one unavailable period for a referee: either a single day or a range of days, each
''' optionally limited to a start and end time. ToText writes the period as text and GetUADate
''' parses the same layout back, both built on Pref.Display_mmddyy_Date. AddToDB inserts the stored
''' values into RS_UnAvailableDays for one referee.
''' </summary>
Public Class clsUADay
    ''' <summary>
    ''' IMultiDay and IPartialDay are 0/1 flags, where 1 marks a date range and a time window
    ''' respectively.
    ''' </summary>
    Public IMultiDay As Integer = 0
    Public dtUADate As DateTime
    Public dtUADateEnd As Date = Date.Today
    Public IPartialDay As Integer = 0
    Public dtStart As Date = Date.Today
    Public dtEnd As Date = Date.Today
    Public strStartTime As String = ""
    Public strEndTime As String = ""

    ''' <summary>
    ''' The layout is the start date, then "_" and the end date for a range, then a space and
    ''' "start-end" in hh:mm tt when partial.
    ''' </summary>
    Public Function ToText() As String
        If IMultiDay = 1 Then
            If IPartialDay = 1 Then
                Return dtUADate.ToString(Pref.Display_mmddyy_Date) + "_" + dtUADateEnd.ToString(Pref.Display_mmddyy_Date) + " " + dtStart.ToString("hh:mm tt") + "-" + dtEnd.ToString("hh:mm tt")
            Else
                Return dtUADate.ToString(Pref.Display_mmddyy_Date) + "_" + dtUADateEnd.ToString(Pref.Display_mmddyy_Date)
            End If
        Else
            If IPartialDay = 1 Then
                Return dtUADate.ToString(Pref.Display_mmddyy_Date) + " " + dtStart.ToString("hh:mm tt") + "-" + dtEnd.ToString("hh:mm tt")
            Else
                Return dtUADate.ToString(Pref.Display_mmddyy_Date)
            End If
        End If
    End Function

    ''' <summary>
    ''' The flags come from "_" and "-" appearing anywhere in the text, and the dates are read at
    ''' fixed offsets set by the format length. Example with a format of length 8: in
    ''' "01/02/24_01/05/24 09:00 AM-05:00 PM", the end date is read from index 9 and the times from
    ''' index 18 (2*8+2).
    ''' </summary>
    Public Function GetUADate(ByRef strUADay As String) As Boolean
        Dim iMultiDayPos As Integer
        Dim strStartDate As String = ""
        Dim strPartialDay As String = ""
        Dim sDays() As String = {"mon ", "tue ", "wed ", "thu ", "fri ", "sat ", "sun "}
        Dim ips As Integer
        Dim IStartDate As Integer = Pref.Display_mmddyy_Date.Length
        Try
            IMultiDay = 0
            IPartialDay = 0

            iMultiDayPos = strUADay.IndexOf("_")
            If iMultiDayPos > -1 Then : IMultiDay = 1 : End If

            ips = strUADay.IndexOf("-")
            If ips > -1 Then : IPartialDay = 1 : End If

            strStartDate = strUADay.Substring(0, IStartDate)
            dtUADate = System.DateTime.ParseExact(strStartDate, Pref.Display_mmddyy_Date, System.Globalization.DateTimeFormatInfo.InvariantInfo)
            ' Every date defaults to the start date, so parts absent from the text still hold a
            ' valid value.
            dtUADateEnd = dtUADate
            dtStart = dtUADate
            dtEnd = dtUADate
            If IMultiDay = 0 Then
                If IPartialDay = 1 Then
                    strPartialDay = strUADay.Substring(IStartDate + 1).Trim
                End If
            Else
                dtUADateEnd = System.DateTime.ParseExact(strUADay.Substring(iMultiDayPos + 1, Pref.Display_mmddyy_Date.Length), Pref.Display_mmddyy_Date, System.Globalization.DateTimeFormatInfo.InvariantInfo)
                If IPartialDay = 1 Then
                    strPartialDay = strUADay.Substring(2 * IStartDate + 2)
                End If
            End If

            If IPartialDay = 1 Then
                ips = strPartialDay.IndexOf("-")
                If ips < 0 Then
                    Return False
                End If
                strStartTime = strPartialDay.Substring(0, ips)
                If strPartialDay.Length > ips Then
                    strEndTime = strPartialDay.Substring(ips + 1).Trim
                End If
                ' Both times are joined to the start date, so for a range dtStart and dtEnd both
                ' carry the first day.
                dtStart = GetDateFromString(strStartDate + " " + strStartTime, "", False, "")
                dtEnd = GetDateFromString(strStartDate + " " + strEndTime, "", False, "")
                Return True
            End If
        Catch ex As Exception
            MessageBox.Show("Problem Parsing date range.")
        End Try
    End Function

    ''' <summary>
    ''' If the insert throws, the error message is shown and False is returned.
    ''' </summary>
    Public Function AddToDB(ByVal RefID As Integer) As Boolean
        Try
            Dim sql As String
            sql = "Insert into RS_UnAvailableDays (Chp_ID,Ref_ID,MultiDay,UnAvailableDay,UADayEnd,PartialDay,StartTime,EndTime)" _
                + " values (" + Chp_ID.ToString + "," + CStr(RefID) + "," + IMultiDay.ToString + "," + Dbo.SqlDate(dtUADate) + "," + Dbo.SqlDate(dtUADateEnd) + "," + IPartialDay.ToString + "," + Dbo.SqlDateTime(dtStart) + "," + Dbo.SqlDateTime(dtEnd) + ")"
            Dbo.GenNonQuerySql(sql)
            Return True
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Return False
        End Try
    End Function
End Class

Public Class clsUADays
    Inherits ArrayList
    Public UnAvailableDays As New ArrayList
    Public UADay As clsUADay

End Class
