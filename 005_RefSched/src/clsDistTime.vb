' Looks up the driving distance and travel time from a referee's address to a game's venue.
' Results are cached in the RS_DistTime table, and the Google Distance Matrix web service is
' queried only when no stored value applies. GetDistanceTime drives the flow: it loads the
' referee, team, school/club, site and assignment records through the shared helper fields, then
' checks the assignment record, then the cache via GetFromDistTimeTbl. Failing both, it calls
' readData and deserializes the JSON into the nested DistTime classes. PutToDistTimeTbl writes
' results back under a key of Chp_ID, Ref_ID and either Site_ID or SchClub_ID, and
' DelFromDistTimeTbl removes a row under the same key.
Imports System.Web.Script.Serialization


Public Class clsDistTime
    ''' <summary>
    ''' The helper objects are created once per instance and reloaded on each call, so the record
    ''' last loaded into each stays there between calls; S in particular later supplies the
    ''' school/club key inside GetDistanceTime.
    ''' </summary>
    Public R As New clsRef
    Public T As New clsTeam
    Public S As New clsSchClub
    Public Si As New clsSite
    Public A As New clsAss
    ''' <summary>
    ''' Mirrors the JSON shape returned by the Distance Matrix service so JavaScriptSerializer can
    ''' map it by field name; the field names must match the JSON keys exactly.
    ''' </summary>
    Public Class DistTime
        Public destination_addresses() As String
        Public origin_addresses() As String
        Public rows() As Rows
        Public status As String
    End Class
    ''' <summary>
    ''' The service returns one row per origin and one element per destination; with a single origin
    ''' and destination, only rows(0).elements(0) is read.
    ''' </summary>
    Public Class Rows
        Public elements() As Element
    End Class
    Public Class Element
        Public distance As Distance
        Public duration As Duration
        Public status As String
    End Class
    ''' <summary>
    ''' The text is the readable form in the requested units, while value is in meters for distance
    ''' and seconds for duration.
    ''' </summary>
    Public Class Distance
        Public text As String
        Public value As Integer
    End Class
    Public Class Duration
        Public text As String
        Public value As Integer
    End Class
    ''' <summary>
    ''' Returns True only when the web service was queried and its result stored. A hit in the
    ''' assignment record or the cache also returns False but with the outputs filled, so callers
    ''' must test Dist to know whether data exists. All four outputs are cleared first, so any other
    ''' False exit leaves them blank or zero.
    ''' </summary>
    Public Function GetDistanceTime(G As clsGame, IPos As Integer, Ref_ID As Integer, ByRef Dist As String, ByRef strTime As String, ByRef IMeters As Integer, ByRef ISeconds As Integer) As Boolean
        Dim strRefAddress As String
        Dim strSiteAddress As String = ""
        Dim strUrl As String
        Dim strOutput As String = ""
        Dim Unit As String
        Dim DT As DistTime
        Dim Serializer As JavaScriptSerializer
        Dim iID As Integer
        Try
            Dist = ""
            IMeters = 0
            strTime = ""
            ISeconds = 0
            If Ref_ID = 0 Or IPos = 0 Or G Is Nothing Then
                GetDistanceTime = False
                Exit Function
            End If
            R.GetFromDB(Ref_ID)
            If Not R.bAddressEntered Then
                GetDistanceTime = False
                Exit Function
            End If
            strRefAddress = R.Address.Trim
            ' The address is escaped before it goes into the query string.
            strRefAddress = Uri.EscapeDataString(strRefAddress)
            ' A game with no site is played at the home team's school or club, so the destination
            ' comes from that record; otherwise the site's own address is used.
            If G.Site_ID = 0 Then
                T.GetFromDB(G.Home_ID)
                S.GetFromDB(T.SchClubID)
                If Not S.bAddressEntered Then
                    GetDistanceTime = False
                    Exit Function
                End If
                strSiteAddress = S.Address.Trim
            Else
                Si.GetFromDB(G.Site_ID)
                If Si.GameSiteAddress.Trim.Length = 0 Then
                    GetDistanceTime = False
                    Exit Function
                End If
                strSiteAddress = Si.GameSiteAddress.Trim
            End If
            strSiteAddress = Uri.EscapeDataString(strSiteAddress)
            ' Stored values are reused only when neither the game's address nor its destination
            ' has been flagged as changed; either flag forces a fresh query.
            If (Not G.bDistTimeAddrssChgd) Then
                If (G.AssRefs(IPos) = Ref_ID) And (Not G.bDistTimeDestChgd) Then
                    ' Assignment records are keyed by game and position, e.g. game 57 at position
                    ' 3 gives 573; the key stays distinct only while IPos is below 10.
                    iID = G.ID * 10 + IPos
                    A.Game_ID = G.ID
                    A.Pos = IPos
                    A.GetFromDB(iID)
                    If A.Distance_Text IsNot Nothing Then
                        Dist = A.Distance_Text
                    End If
                    IMeters = A.Distance_Meters
                    If A.Time_Text IsNot Nothing Then
                        strTime = A.Time_Text
                    End If
                    ISeconds = A.Time_Seconds
                    If Dist.Trim.Length > 0 Then
                        ' Copies the assignment's stored figures into the cache table so later
                        ' lookups for the same referee and venue find them there.
                        PutToDistTimeTbl(Chp_ID, Ref_ID, G.Site_ID, G.HomeSchClub_ID, Dist, strTime, IMeters, ISeconds)
                        GetDistanceTime = False
                        Exit Function
                    End If
                End If
                ' When G.Site_ID is nonzero the lookup keys on it and S.ID is ignored; otherwise S
                ' holds the home school/club loaded above.
                GetFromDistTimeTbl(Chp_ID, Ref_ID, G.Site_ID, S.ID, Dist, strTime, IMeters, ISeconds)
                If Dist.Trim.Length > 0 Then
                    GetDistanceTime = False
                    Exit Function
                End If
            End If

            Serializer = New JavaScriptSerializer()
            ' The unit choice changes only the text fields; the meter and second values are the
            ' same either way.
            Unit = "imperial"
            If DBPrefs.bDistTimeMetric Then
                Unit = "metric"
            End If
            ' Both addresses were escaped above, so spaces, commas and ampersands in them cannot
            ' split the query string.
            strUrl = "https://maps.googleapis.com/maps/api/distancematrix/json?units=" & Unit & "&origins=" & strRefAddress & "&destinations=" & strSiteAddress & "&key=" & DBPrefs.GoogleDistanceMatrixKey
            strOutput = readData(strUrl)
            DT = Serializer.Deserialize(Of DistTime)(strOutput)
            ' Each part is read in its own Try, so an empty rows array or an element without a
            ' distance leaves that output blank without discarding the duration.
            Try
                If DT.rows(0).elements(0).distance.text IsNot Nothing Then
                    Dist = DT.rows(0).elements(0).distance.text
                    IMeters = DT.rows(0).elements(0).distance.value
                End If
            Catch

            End Try
            Try
                If DT.rows(0).elements(0).duration.text IsNot Nothing Then
                    strTime = DT.rows(0).elements(0).duration.text
                    ISeconds = DT.rows(0).elements(0).duration.value
                End If
            Catch

            End Try
            ' An empty result is stored as an empty Dist, so the next call's blank check fails and
            ' the service is asked again.
            PutToDistTimeTbl(Chp_ID, Ref_ID, G.Site_ID, S.ID, Dist, strTime, IMeters, ISeconds)
            GetDistanceTime = True
        Catch ex As Exception
            GetDistanceTime = False
        End Try
    End Function
    ''' <summary>
    ''' Reads only the first matching row. NULL columns leave the caller's variables untouched, and
    ''' database errors are swallowed, so an empty Dist is the only sign of a miss.
    ''' </summary>
    Public Sub GetFromDistTimeTbl(ByRef Chp_ID As Integer, ByRef Ref_ID As Integer, ByRef Site_ID As Integer, ByRef SchClub_ID As Integer, ByRef Dist As String, ByRef strTime As String, ByRef IMeters As Integer, ByRef ISeconds As Integer)
        Dim DR As OleDb.OleDbDataReader
        Dim strSQL1 As String = "Select Distance_Text, Distance_Meters, Time_Text, Time_Seconds "
        Dim strSQL2 As String = "From RS_DistTime "
        Dim strSQL3 As String = "Where Chp_ID=" & Chp_ID.ToString & " and Ref_ID=" & Ref_ID.ToString & " and "
        Dim strSQL As String
        Try
            ' The row is identified by Site_ID when it is nonzero, otherwise by SchClub_ID,
            ' matching how GetDistanceTime picks the destination.
            If Site_ID <> 0 Then
                strSQL3 = strSQL3 & "Site_ID=" & Site_ID.ToString & " "
            Else
                strSQL3 = strSQL3 & "SchClub_ID=" & SchClub_ID.ToString & " "
            End If
            strSQL = strSQL1 & strSQL2 & strSQL3
            DR = Dbo.GenGetReader(strSQL)
            If DR IsNot Nothing Then
                If (DR.HasRows) Then
                    DR.Read()
                    If Not IsDBNull(DR("Distance_Text")) Then
                        Dist = DR("Distance_Text")
                    End If
                    If Not IsDBNull(DR("Distance_Meters")) Then
                        IMeters = DR("Distance_Meters")
                    End If
                    If Not IsDBNull(DR("Time_Text")) Then
                        strTime = DR("Time_Text")
                    End If
                    If Not IsDBNull(DR("Time_Seconds")) Then
                        ISeconds = DR("Time_Seconds")
                    End If
                End If
                DR.Close()
            End If
        Catch

        End Try
    End Sub
    ''' <summary>
    ''' Acts as an upsert: it finds an existing row for the key and updates it by DT_ID, or inserts
    ''' a new row. Errors are swallowed, and nothing is written when the reader comes back as
    ''' Nothing.
    ''' </summary>
    Public Sub PutToDistTimeTbl(ByRef Chp_ID As Integer, ByRef Ref_ID As Integer, ByRef Site_ID As Integer, ByRef SchClub_ID As Integer, ByRef Dist As String, ByRef strTime As String, ByRef IMeters As Integer, ByRef ISeconds As Integer)
        Dim DR As OleDb.OleDbDataReader
        Dim strSQL1 As String = "Select DT_ID, Distance_Text, Distance_Meters, Time_Text, Time_Seconds "
        Dim strSQL2 As String = "From RS_DistTime "
        Dim strSQL3 As String = "Where Chp_ID=" & Chp_ID.ToString & " and Ref_ID=" & Ref_ID.ToString & " and "
        Dim strSQL As String
        Dim DT_ID As Integer

        Try
            If Site_ID <> 0 Then
                strSQL3 = strSQL3 & "Site_ID=" & Site_ID.ToString & " "
            Else
                strSQL3 = strSQL3 & "SchClub_ID=" & SchClub_ID.ToString & " "
            End If
            strSQL = strSQL1 & strSQL2 & strSQL3
            DR = Dbo.GenGetReader(strSQL)
            If DR IsNot Nothing Then
                If (DR.HasRows) Then
                    DR.Read()
                    If Not IsDBNull(DR("DT_ID")) Then
                        DT_ID = DR("DT_ID")
                    End If
                    DR.Close()
                    strSQL3 = "Where DT_ID=" & DT_ID.ToString
                    ' Embedded single quotes are doubled, so text such as it's becomes it''s
                    ' inside the SQL literal; the numeric fields go in unquoted.
                    strSQL = "Update RS_DistTime Set " & _
                              "Distance_Text='" & Replace(Dist, "'", "''") & "', " & _
                              "Distance_Meters=" & IMeters.ToString & ", " & _
                              "Time_Text='" & Replace(strTime, "'", "''") & "'," & _
                              "Time_Seconds=" & ISeconds.ToString & " " & _
                              strSQL3
                    Dbo.GenNonQuerySql(strSQL)
                Else
                    DR.Close()
                    ' Both Site_ID and SchClub_ID are stored as given, though the lookup key uses
                    ' only one of them, chosen by whether Site_ID is zero.
                    strSQL = "Insert into RS_DistTime (Chp_ID,Ref_ID,Site_ID,SchClub_ID,Distance_Text,Distance_Meters,Time_Text,Time_Seconds) values (" & Chp_ID.ToString & "," & Ref_ID.ToString & "," & Site_ID.ToString & "," & SchClub_ID.ToString & ",'" & Replace(Dist, "'", "''") & "'," & IMeters.ToString & ",'" & Replace(strTime, "'", "''") & "'," & ISeconds.ToString & ") "
                    Dbo.GenNonQuerySql(strSQL)
                End If
            End If
        Catch

        End Try
    End Sub
    ''' <summary>
    ''' Deletes at most one row, the first that matches the same key rule as the lookup; any further
    ''' matching rows remain.
    ''' </summary>
    Public Sub DelFromDistTimeTbl(ByRef Chp_ID As Integer, ByRef Ref_ID As Integer, ByRef Site_ID As Integer, ByRef SchClub_ID As Integer)
        Dim DR As OleDb.OleDbDataReader
        Dim strSQL1 As String = "Select DT_ID, Distance_Text, Distance_Meters, Time_Text, Time_Seconds "
        Dim strSQL2 As String = "From RS_DistTime "
        Dim strSQL3 As String = "Where Chp_ID=" & Chp_ID.ToString & " and Ref_ID=" & Ref_ID.ToString & " and "
        Dim strSQL As String
        Dim DT_ID As Integer

        Try
            If Site_ID <> 0 Then
                strSQL3 = strSQL3 & "Site_ID=" & Site_ID.ToString & " "
            Else
                strSQL3 = strSQL3 & "SchClub_ID=" & SchClub_ID.ToString & " "
            End If
            strSQL = strSQL1 & strSQL2 & strSQL3
            DR = Dbo.GenGetReader(strSQL)
            If DR IsNot Nothing Then
                If (DR.HasRows) Then
                    DR.Read()
                    If Not IsDBNull(DR("DT_ID")) Then
                        DT_ID = DR("DT_ID")
                    End If
                    DR.Close()
                    strSQL3 = " Where DT_ID=" & DT_ID.ToString
                    strSQL = "Delete From RS_DistTime  " + strSQL3
                    Dbo.GenNonQuerySql(strSQL)
                Else
                    DR.Close()
                End If
            End If
        Catch

        End Try
    End Sub
    ''' <summary>
    ''' Performs a plain GET and returns the body as text, or an empty string for a non-OK status or
    ''' a read failure. The request is sent before the Try, so an exception there reaches the
    ''' caller, where GetDistanceTime's outer Catch turns it into False.
    ''' </summary>
    Public Function readData(ByVal url As String) As String
        Dim response As System.Net.HttpWebResponse = CType(System.Net.WebRequest.Create(url).GetResponse(), System.Net.HttpWebResponse)
        Dim reader As System.IO.StreamReader = Nothing
        Dim respStream As System.IO.Stream = Nothing
        Dim output As String = String.Empty
        Try
            If response.StatusCode = System.Net.HttpStatusCode.OK Then
                respStream = response.GetResponseStream()
                reader = Nothing
                ' Decodes with the charset named in the response header when one is given;
                ' otherwise the StreamReader falls back to its default encoding detection.
                If (response.CharacterSet Is Nothing) Then
                    reader = New System.IO.StreamReader(respStream)
                Else
                    reader = New System.IO.StreamReader(respStream, System.Text.Encoding.GetEncoding(response.CharacterSet))
                End If
                output = reader.ReadToEnd()
                response.Close()
                reader.Close()
            End If
            readData = output
        Catch
            readData = ""
            Return readData
        End Try
    End Function
End Class
