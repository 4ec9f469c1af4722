Imports GenSubs.clsMisc
Imports ET.clsTime
Imports ET.clsTime.dFormat
Imports OleDb

Imports VB = Microsoft.VisualBasic

''' <summary>
''' A ref record stored in RS_Refs. ItemID, DIDfld and ItemType are set on the base class. DID,
''' Chp_ID, ActiveFlag, Dbo and NoWrite are used here but declared outside this class. The class
''' builds the SQL for its own rows and maps reader columns to fields. It also manages the ref's
''' unavailable days (RS_UnAvailableDays), block checks (RS_Blocks) and game-time conflict checks
''' (RS_RefGame joined to RS_Games).
''' </summary>
Public Class clsRef
    Inherits clsItem

    Public Firstname As String = ""
    Public Lastname As String = ""
    Public StreetAddr As String = ""
    Public City As String = ""
    Public State As String = ""
    Public Zip As String = ""
    Public HomePhone As String = ""
    Public WorkPhone As String = ""
    Public CellPhone As String = ""
    Public Email As String = ""
    Public AltEmail As String = ""
    ''' <summary>
    ''' Defaults to the moment the object is built. GetData also resets it to Now when the column is
    ''' null, so a missing start date reads as "today".
    ''' </summary>
    Public StartDate As Date = Now
    ''' <summary>
    ''' 01/01/1900 is the placeholder for "no date". Month-first and day-first parsing both give
    ''' January 1, so CDate gives the same value under either culture.
    ''' </summary>
    Public BirthDate As Date = CDate("01/01/1900")
    ''' <summary>
    ''' Read by GetData and written only by the insert. Neither update statement sets LastLoginDate,
    ''' so saving a loaded ref leaves the stored value alone.
    ''' </summary>
    Public LastLoginDate As Date = CDate("01/01/1900")
    Public Clss As String = ""
    Public DuesPaid As String = ""
    ''' <summary>
    ''' The insert formats the fees with Dbo.SqlMoney. SavetoDBSql instead writes them as quoted
    ''' text with "0.##", so 12.5 is written as '12.5' and 3.456 as '3.46'.
    ''' </summary>
    Public FeesOwed As Double = 0
    Public FeesDue As Double = 0
    Public MeetingsAttended As Integer = 0
    ''' <summary>
    ''' Starts as "0" on a new object, but GetData resets it to "N" before reading the column.
    ''' </summary>
    Public RulesIntAttended As String = CStr(0)
    ''' <summary>
    ''' Holds clsUADay items. GetUnAvailableDays fills it, SaveUADaystoDB rewrites it to the table,
    ''' and UnADayCompress may swap in a new, merged list.
    ''' </summary>
    Public UnAvailableDays As New ArrayList
    Public InternetDisplayPrivilege As Integer = 1
    Public Password As String = ""
    Public TimeAvailable As String = ""
    ''' <summary>
    ''' A one-element array means "no image". AddtoDB stores the image only when Length &gt; 1, then
    ''' shrinks it back to one element so a later insert does not store it again.
    ''' </summary>
    Public Image_Bytes(0) As Byte
    ''' <summary>
    ''' When True, GetUnAvailableDays merges back-to-back unavailable entries and may write the
    ''' merged list back to the database.
    ''' </summary>
    Public bUADCompress As Boolean = True 'compress unavailable days

    ''' <summary>
    ''' RefGuid and bPPAcnt are only read in GetData; no SQL in this class writes them.
    ''' </summary>
    Public RefGuid As String = "" 'RefGuid
    Public bPPAcnt As Boolean = False

    ''' <summary>
    ''' ItemID stays 0 until GetData loads a row or AddtoDB reads the new Ref_ID back. DIDfld and
    ''' ItemType tell the base class which DID column and item type this object uses.
    ''' </summary>
    Public Sub New()
        MyBase.ItemID = 0
        MyBase.DIDfld = "RefDID"
        MyBase.ItemType = "Ref"  'in case new derived object not passing this from derived object
        Lastname = ""
        StartDate = Now
    End Sub
    ''' <summary>
    ''' Doubles each single quote so the value can sit inside a '...' SQL literal. For example,
    ''' O'Brien becomes O''Brien.
    ''' </summary>
    Private Shared Function SqlQ(ByVal Value As String) As String
        Return Replace(Value, "'", "''")
    End Function
    ''' <summary>
    ''' "Last, First" form. With no first name this gives "Smith, ", trailing comma included.
    ''' </summary>
    Public Overrides ReadOnly Property TextA() As String
        Get
            TextA = Lastname & ", " & Firstname
        End Get
    End Property
    ''' <summary>
    ''' Joins last and first name with no separator and trims the result. It is blank only when both
    ''' names are blank or whitespace.
    ''' </summary>
    Public Overrides ReadOnly Property TextARaw() As String
        Get
            Return (Lastname & Firstname).Trim
        End Get
    End Property
    Public ReadOnly Property NameFL() As String
        Get
            NameFL = Firstname & " " & Lastname
        End Get
    End Property
    Public ReadOnly Property Address() As String
        Get
            Address = StreetAddr & ", " & City & ", " & State & " " & Zip
        End Get
    End Property
    ''' <summary>
    ''' State is left out of the test, so the default state that GetData fills in does not count as
    ''' an entered address.
    ''' </summary>
    Public ReadOnly Property bAddressEntered() As Boolean
        Get
            If (StreetAddr.Trim & City.Trim & Zip.Trim).Length > 0 Then
                Return True
            End If
            Return False
        End Get
    End Property
    ''' <summary>
    ''' The column list and the value list must stay in the same order. Ref_ID is not inserted;
    ''' AddtoDB reads it back after the insert.
    ''' </summary>
    Public Overrides Function AddtoDBSql() As String
        Return "Insert into RS_Refs (DID,Chp_ID,FirstName,LastName,StreetAddr,City,State,Zip,HomePhone,WorkPhone,CellPhone,Email,AltEmail,StartDate,BirthDate,ActiveFlag,Class,DuesPaid,FeesOwed,FeesDue,MeetingsAttended,RulesIntAttended,InternetDisplayPrivilege,InternetPassword,TimeAvailable,LastLoginDate ) values (" & DID.ToString & "," & Chp_ID.ToString & ",'" & SqlQ(FirstName) & "','" & SqlQ(LastName) & "','" & SqlQ(StreetAddr) & "','" & SqlQ(City) & "','" & SqlQ(State) & "','" & SqlQ(Zip) & "','" & SqlQ(HomePhone) & "','" & SqlQ(WorkPhone) & "','" & SqlQ(CellPhone) & "','" & SqlQ(Email) & "','" & SqlQ(AltEmail) & "'," & Dbo.SqlDate(StartDate) & "," & Dbo.SqlDate(BirthDate) & ",'" & SqlQ(ActiveFlag) & "','" & SqlQ(Clss) & "','" & SqlQ(DuesPaid) & "'," & Dbo.SqlMoney(FeesOwed) & "," & Dbo.SqlMoney(FeesDue) & "," & CStr(MeetingsAttended) & ",'" & SqlQ(RulesIntAttended) & "'," & InternetDisplayPrivilege.ToString & ",'" & SqlQ(Password) & "','" & SqlQ(TimeAvailable) & "'," & Dbo.SqlDateTime(LastLoginDate) & " )"
    End Function
    ''' <summary>
    ''' The order is fixed. It runs the NoWrite guard, then an optional new DID, then the insert. It
    ''' then reads back ItemID, and only after that saves the image and the unavailable days,
    ''' because both are keyed by ItemID. Any exception shows a message and returns False; the steps
    ''' already run are not undone.
    ''' </summary>
    Public Overrides Function AddtoDB(ByVal bNotify As Boolean, ByVal bNextDID As Boolean) As Boolean
        If NoWrite() Then Return False
        Try
            If bNextDID Then
                DID = NextDID()
            End If
            Dim s As String = AddtoDBSql()
            Dbo.GenNonQuerySql(s)
            ' The new row is found again by first name, last name and Chp_ID (GetItemIDFromDBSql),
            ' so this lookup depends on that combination.
            ItemID = GetItemIDFromDB()
            If Image_Bytes.Length > 1 Then
                Dbo.SaveImageToDatabase(Image_Bytes, 1, ItemID)
                ' Reset so the same bytes are not saved a second time on a later AddtoDB call.
                ReDim Image_Bytes(0)
            End If
            SaveUADaystoDB()
            If bNotify Then MessageBox.Show(Lastname & ", " & Firstname & " added.")
            Return True
        Catch e As Exception
            MessageBox.Show("Error adding Ref: " & Lastname & ", " & Firstname & " ." & vbCrLf & e.Message)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' A full update of the editable columns. DID and LastLoginDate are not touched. The WHERE
    ''' clause requires both Ref_Id and Chp_ID to match.
    ''' </summary>
    Public Overrides Function SavetoDBSql() As String
        Return "Update RS_Refs Set Firstname='" & SqlQ(Firstname) & "',Lastname='" & SqlQ(Lastname) & "',StreetAddr='" & SqlQ(StreetAddr) & "',City='" & SqlQ(City) & "',State='" & SqlQ(State) & "',Zip='" & SqlQ(Zip) & "',HomePhone='" & SqlQ(HomePhone) & "',WorkPhone='" & SqlQ(WorkPhone) & "',CellPhone='" & SqlQ(CellPhone) & "',Email='" & SqlQ(Email) & "',AltEmail='" & SqlQ(AltEmail) & "',StartDate=" & Dbo.SqlDate(StartDate) & ", BirthDate=" & Dbo.SqlDate(BirthDate) & ", ActiveFlag='" & SqlQ(ActiveFlag) & "',Class='" & SqlQ(Clss) & "',DuesPaid='" & SqlQ(DuesPaid) & "',FeesOwed='" & FeesOwed.ToString("0.##") & "',FeesDue='" & (FeesDue).ToString("0.##") & "', MeetingsAttended=" & (MeetingsAttended) & ",RulesIntAttended='" & SqlQ(RulesIntAttended) & "',InternetDisplayPrivilege=" & InternetDisplayPrivilege.ToString & ",InternetPassword='" & SqlQ(Password) & "',TimeAvailable='" & SqlQ(TimeAvailable) & "' where Ref_Id=" & ItemID & " and Chp_ID=" & Chp_ID.ToString
    End Function
    ''' <summary>
    ''' A narrower update for personal details only. It leaves StartDate, ActiveFlag, Class,
    ''' DuesPaid, the fees, MeetingsAttended, RulesIntAttended and InternetDisplayPrivilege as
    ''' stored.
    ''' </summary>
    Public Function SavePersonalInfotoDBSql() As String
        Return "Update RS_Refs Set Firstname='" & SqlQ(Firstname) & "',Lastname='" & SqlQ(Lastname) & "',StreetAddr='" & SqlQ(StreetAddr) & "',City='" & SqlQ(City) & "',State='" & SqlQ(State) & "',Zip='" & SqlQ(Zip) & "',HomePhone='" & SqlQ(HomePhone) & "',WorkPhone='" & SqlQ(WorkPhone) & "',CellPhone='" & SqlQ(CellPhone) & "',Email='" & SqlQ(Email) & "',AltEmail='" & SqlQ(AltEmail) & "',BirthDate=" & Dbo.SqlDate(BirthDate) & ", InternetPassword='" & SqlQ(Password) & "',TimeAvailable='" & SqlQ(TimeAvailable) & "' where Ref_Id=" & ItemID & " and Chp_ID=" & Chp_ID.ToString
    End Function
    ''' <summary>
    ''' Unavailable days are rewritten only after the row update succeeds. If the update throws,
    ''' neither is saved and False is returned.
    ''' </summary>
    Public Overrides Function SavetoDB() As Boolean
        If NoWrite() Then Return False
        Try
            Dim s As String = SavetoDBSql()
            Dbo.GenNonQuerySql(s)
            SaveUADaystoDB()
        Catch e As Exception
            MessageBox.Show("Error updating Ref: " & Lastname & ", " & Firstname & " ." & vbCrLf & e.Message)
            Return False
        End Try
        Return True
    End Function
    Public Function SavePersonalInfotoDB() As Boolean
        If NoWrite() Then Return False
        Try
            Dim s As String = SavePersonalInfotoDBSql()
            Dbo.GenNonQuerySql(s)
            SaveUADaystoDB()
        Catch e As Exception
            MessageBox.Show("Error updating Ref: " & Lastname & ", " & Firstname & " ." & vbCrLf & e.Message)
            Return False
        End Try
        Return True
    End Function
    ''' <summary>
    ''' If the ref has any game assignments, the user is always asked, whatever bAsk is. With no
    ''' assignments, the user is asked only when bAsk is True. A failed query returns False, so the
    ''' delete is refused.
    ''' </summary>
    Public Overrides Function IsOkToRemoveFromDB(ByVal bAsk As Boolean) As Boolean
        Dim bRemove As Boolean = True

        Try
            Dim s As String = "Select * from RS_RefGame where RS_RefGame.Ref_ID=" & ItemID
            Dim tb As DataTable = Dbo.GetTab(s, "RefsGames")
            If tb.Rows.Count > 0 Then
                bRemove = (MessageBox.Show(Text & " is currently assigned to " & tb.Rows.Count & " Game(s)." & vbCrLf & "Do you still want to delete him?", "Delete Ref", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes)
            ElseIf bAsk Then
                bRemove = (MessageBox.Show("Delete Ref: " & Text & "?", "Delete Ref?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes)
            Else
                bRemove = True
            End If
            Return bRemove
        Catch e As Exception
            MessageBox.Show("Unable to read RS_Refs Table in Database." & vbCrLf & "Table may be in Edit mode.")
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Removes the ref row, then clears assignments, unavailable days, blocks and RS_DistTime rows,
    ''' in that order. A failed assignment reset only shows a message and the steps go on. Any other
    ''' failure returns False and skips the later steps, while deletes already run stay done.
    ''' </summary>
    Public Overrides Function RemoveFromDB() As Boolean
        If NoWrite() Then Return False
        Dim s As String
        Try
            s = "Delete from RS_Refs where Ref_Id=" & ItemID
            Dbo.GenNonQuerySql(s)
        Catch e As Exception
            MessageBox.Show("Error deleting Ref: " & Lastname & ", " & Firstname & " ." & vbCrLf & e.Message)
            Return False
        End Try

        Try
            ' Assignments are kept but emptied (Ref_Id 0, with the flags set back to 'N'), so each
            ' game keeps its slot open for another ref.
            s = "Update RS_RefGame set Ref_Id=0,Notified='N',Confirmed='N',ReminderSent='N' where Ref_Id=" & ItemID
            Dbo.GenNonQuerySql(s)
        Catch e As Exception
            MessageBox.Show("Error removing Game assignments for Ref: " & Lastname & ", " & Firstname & " ." & vbCrLf & e.Message)
        End Try

        Try
            s = "Delete from RS_UnAvailableDays where Ref_Id=" & ItemID
            Dbo.GenNonQuerySql(s)
        Catch e As Exception
            MessageBox.Show("Error deleting UnavailableDays for Ref: " & Lastname & ", " & Firstname & " ." & vbCrLf & e.Message)
            Return False
        End Try

        Try
            ' Blocks are keyed by this ref's DID, not by ItemID, and only rows with UserType 'R'
            ' are deleted.
            s = "Delete from RS_Blocks where Ref_DID=" & DID & " and UserType='R'  and Chp_ID=" & Chp_ID.ToString
            Dbo.GenNonQuerySql(s)
        Catch e As Exception
            MessageBox.Show("Error deleting Blocks for Ref: " & Lastname & ", " & Firstname & " ." & vbCrLf & e.Message)
            Return False
        End Try
        Try
            s = "Delete from RS_DistTime where Ref_Id=" & ItemID
            Dbo.GenNonQuerySql(s)
        Catch e As Exception
            MessageBox.Show("Error deleting RS_DistTime for Ref: " & Lastname & ", " & Firstname & " ." & vbCrLf & e.Message)
            Return False
        End Try
        Return True
    End Function
    Public Overrides Function GetFldsFromDBSql() As String
        ' The computed ItemText column ("Last, First") is what GetData reads into ItemText; any
        ' query built from this prefix supplies it.
        Return "Select *,Lastname+', '+Firstname as ItemText from RS_Refs "
    End Function
    Public Overrides Function GetItemFromDBSql() As String
        Return GetFldsFromDBSql() & " where Ref_Id=" & ItemID
    End Function
    Public Overrides Function GetItemIDFromDBSql() As String
        Return "Select Ref_ID From RS_Refs Where Firstname='" & SqlQ(FirstName) & "' and Lastname='" & SqlQ(LastName) & "'  and Chp_ID=" & Chp_ID.ToString
    End Function
    Public Overrides Function GetItemTextFromDBSql() As String
        ' Compares case-insensitively: the database side is upper-cased with Dbo.SqlUpper and the
        ' search text with ToUpper.
        Return GetFldsFromDBSql() & " Where Chp_ID=" & Chp_ID.ToString & " and " & Dbo.SqlUpper() & "(Lastname+', '+Firstname)='" & SqlQ(ItemText.ToUpper) & "' "
    End Function
    Public Overrides Function GetItemsFromDBSql() As String
        ' Constraints is appended right after the Chp_ID test with no connector, so any non-empty
        ' value must begin with its own " and ...".
        Return GetFldsFromDBSql() & " Where Chp_ID=" & Chp_ID.ToString & Constraints & " Order by Lastname,Firstname "
    End Function

    ''' <summary>
    ''' Every field is first reset to its default so a reused object keeps nothing from an earlier
    ''' row. The defaults for State, privilege, password and TimeAvailable come from DBPrefs or
    ''' strDefTimeAvailable. Then each non-null column overwrites its default. Ref_ID is read with
    ''' no null check. The reader must carry every named column, including ItemText from
    ''' GetFldsFromDBSql, or indexing it throws.
    ''' </summary>
    Public Overrides Sub GetData(ByVal Rw As OleDb.OleDbDataReader)
        ItemID = Rw("Ref_ID")
        DID = 0
        ItemText = ""
        Firstname = ""
        Lastname = ""
        StreetAddr = ""
        City = ""
        State = DBPrefs.gState
        Zip = ""
        HomePhone = ""
        WorkPhone = ""
        CellPhone = ""
        Firstname = ""
        Lastname = ""
        Email = ""
        AltEmail = ""
        StartDate = Now
        BirthDate = CDate("01/01/1900")
        ActiveFlag = "Y"
        Clss = ""
        DuesPaid = "N"
        FeesOwed = 0
        FeesDue = 0
        MeetingsAttended = 0
        RulesIntAttended = "N"
        InternetDisplayPrivilege = DBPrefs.IDefRefIDPriv
        Password = DBPrefs.strDefRefIntPassword
        TimeAvailable = strDefTimeAvailable
        RefGuid = ""
        bPPAcnt = False
        If Not IsDBNull(Rw("DID")) Then DID = Rw("DID")
        If Not IsDBNull(Rw("ItemText")) Then ItemText = Rw("ItemText")
        If Not IsDBNull(Rw("Firstname")) Then Firstname = Rw("Firstname")
        If Not IsDBNull(Rw("Lastname")) Then Lastname = Rw("Lastname")
        If Not IsDBNull(Rw("StreetAddr")) Then StreetAddr = Rw("StreetAddr")
        If Not IsDBNull(Rw("City")) Then City = Rw("City")
        If Not IsDBNull(Rw("State")) Then State = Rw("State")
        If Not IsDBNull(Rw("Zip")) Then Zip = Rw("Zip")
        If Not IsDBNull(Rw("HomePhone")) Then HomePhone = Rw("HomePhone")
        If Not IsDBNull(Rw("WorkPhone")) Then WorkPhone = Rw("WorkPhone")
        If Not IsDBNull(Rw("CellPhone")) Then CellPhone = Rw("CellPhone")
        If Not IsDBNull(Rw("Email")) Then Email = Rw("Email")
        If Not IsDBNull(Rw("AltEmail")) Then AltEmail = Rw("AltEmail")
        If Not IsDBNull(Rw("StartDate")) Then StartDate = Rw("StartDate")
        If Not IsDBNull(Rw("BirthDate")) Then BirthDate = Rw("BirthDate")
        If Not IsDBNull(Rw("ActiveFlag")) Then ActiveFlag = Rw("ActiveFlag")
        If Not IsDBNull(Rw("Class")) Then Clss = Rw("Class")
        If Not IsDBNull(Rw("DuesPaid")) Then DuesPaid = Rw("DuesPaid")
        If Not IsDBNull(Rw("FeesOwed")) Then FeesOwed = Rw("FeesOwed")
        If Not IsDBNull(Rw("FeesDue")) Then FeesDue = Rw("FeesDue")
        If Not IsDBNull(Rw("MeetingsAttended")) Then MeetingsAttended = Rw("MeetingsAttended")
        If Not IsDBNull(Rw("RulesIntAttended")) Then RulesIntAttended = Rw("RulesIntAttended")
        If Not IsDBNull(Rw("InternetDisplayPrivilege")) Then InternetDisplayPrivilege = Rw("InternetDisplayPrivilege")
        If Not IsDBNull(Rw("InternetPassword")) Then Password = Rw("InternetPassword")
        If Not IsDBNull(Rw("TimeAvailable")) Then TimeAvailable = Rw("TimeAvailable")
        If Not IsDBNull(Rw("LastLoginDate")) Then LastLoginDate = Rw("LastLoginDate")
        If Not IsDBNull(Rw("RefGuid")) Then RefGuid = Rw("RefGuid")
        ' Only set when the column is non-null; otherwise it stays False from the reset above.
        If Not IsDBNull(Rw("bPPAcnt")) Then bPPAcnt = CheckL(Rw("bPPAcnt"), "Y")

    End Sub
    ''' <summary>
    ''' Rows are ordered by day and then start time. UnADayCompress relies on this order, because it
    ''' only merges entries that are next to each other in the list. Dr2 is a reader declared
    ''' outside this class.
    ''' </summary>
    Public Sub GetUnAvailableDays()
        Try
            Dim u As clsUADay
            Dim Sql As String = "Select * from RS_UnAvailableDays where Ref_ID=" & ItemID & " Order by UnAvailableDay Asc, StartTime Asc "
            Dr2 = Dbo.GenGetReader(Sql)
            UnAvailableDays.Clear()
            While Dr2.Read
                u = New clsUADay
                u.dtUADate = Dr2("UnAvailableDay")
                If Not IsDBNull(Dr2("UADayEnd")) Then u.dtUADateEnd = Dr2("UADayEnd")
                If Not IsDBNull(Dr2("MultiDay")) Then u.IMultiDay = Dr2("MultiDay")
                If Not IsDBNull(Dr2("PartialDay")) Then u.IPartialDay = Dr2("PartialDay")
                If Not IsDBNull(Dr2("StartTime")) Then u.dtStart = Dr2("StartTime")
                If Not IsDBNull(Dr2("EndTime")) Then u.dtEnd = Dr2("EndTime")
                ' Makes the end date usable by UnADayCompress. A single-day entry, or one whose
                ' end is before its start, gets end = start. For example, a day of 3/5 with a
                ' stored end of 3/1 becomes 3/5–3/5.
                If u.dtUADateEnd < u.dtUADate Or u.IMultiDay = 0 Then u.dtUADateEnd = u.dtUADate
                UnAvailableDays.Add(u)
            End While
            Dr2.Close()
            Dr2.Dispose()
            ' A single entry has nothing to merge with, so compression runs only with two or more.
            ' Compression may rewrite the table.
            If UnAvailableDays.Count > 1 And bUADCompress Then UnADayCompress()
        Catch e As Exception
            MessageBox.Show("Unable to read UnAvailableDays Table in Database." & vbCrLf & "Table may be in Edit mode" & vbCrLf & "Database may not be a Ref Scheduler Database.")
        End Try
    End Sub
    ''' <summary>
    ''' Walks the ordered list, keeping a current run (CDay). It folds in the next entry when both
    ''' have the same PartialDay flag and the next begins the day after CDay ends. Merging changes
    ''' the clsUADay objects in place, so entries already in UnAvailableDays change too.
    ''' </summary>
    Public Function UnADayCompress() As Boolean
        'Compress Unavailable Days
        Dim IsCompressed As New ArrayList
        Dim I As Integer
        Dim CDay As clsUADay, NDay As clsUADay
        Dim IMrg As Integer
        Dim bCompressed As Boolean = False

        CDay = UnAvailableDays(0)
        For I = 1 To UnAvailableDays.Count - 1
            NDay = UnAvailableDays(I)
            ' IMrg is the number of days the current run already spans past its first day; for
            ' example, 3/5–3/6 gives 1.
            IMrg = (CDay.dtUADateEnd - CDay.dtUADate).Days
            If CDay.IPartialDay = NDay.IPartialDay And CDay.dtUADateEnd.AddDays(1) = NDay.dtUADate Then '**diff
                'combine
                If CDay.IPartialDay = 0 Then 'whole days**
                    If NDay.IMultiDay = 1 Then 'this is multi
                        CDay.dtUADateEnd = NDay.dtUADateEnd
                    Else 'this is just 1 day
                        CDay.dtUADateEnd = NDay.dtUADate
                    End If
                    CDay.IMultiDay = 1
                    bCompressed = True
                ElseIf CDay.IPartialDay = 1 And CDay.dtStart.AddDays(IMrg + 1) = NDay.dtStart And CDay.dtEnd.AddDays(IMrg + 1) = NDay.dtEnd Then 'Partial days**
                    If NDay.IMultiDay = 1 Then 'this is multi
                        CDay.dtUADateEnd = NDay.dtUADateEnd
                    Else 'this is just 1 day
                        CDay.dtUADateEnd = NDay.dtUADate
                    End If
                    CDay.IMultiDay = 1
                    bCompressed = True
                Else
                    ' Days that are adjacent but have different hours close the current run and
                    ' start a new one.
                    IsCompressed.Add(CDay)
                    CDay = NDay
                End If
            Else
                IsCompressed.Add(CDay)
                CDay = NDay
            End If
            ' The last run never meets a following entry, so it is added when the loop reaches the
            ' final index.
            If I = UnAvailableDays.Count - 1 Then
                IsCompressed.Add(CDay) '(last one)
            End If
        Next
        ' The list and the table change only if at least one merge happened. SaveUADaystoDB then
        ' deletes all of this ref's rows and inserts the merged set.
        If bCompressed Then
            UnAvailableDays = IsCompressed
            SaveUADaystoDB()
        End If
    End Function
    ''' <summary>
    ''' Delete-then-insert: every stored unavailable day for ItemID is removed and the in-memory
    ''' list is written back. ItemID must already be set, so after AddtoDB this runs only once the
    ''' new ID has been read back.
    ''' </summary>
    Public Sub SaveUADaystoDB()
        If NoWrite() Then Exit Sub
        Dim s As String
        Try
            s = "Delete from RS_UnAvailableDays where Ref_ID=" & ItemID
            Dbo.GenNonQuerySql(s)
        Catch e As Exception
            MessageBox.Show("Error removing Unavailable Days for Ref: " & Lastname & ", " & Firstname & " ." & vbCrLf & e.Message)
        End Try
        Dim Uday As clsUADay
        For Each Uday In UnAvailableDays
            Uday.AddToDB(ItemID)
        Next
    End Sub
    ''' <summary>
    ''' Opens the add/edit form modally. Setup runs before ShowItem is assigned, and ShowDialog
    ''' blocks until the form closes.
    ''' </summary>
    Public Overrides Sub Show(ByVal RefNum As Integer)
        frmRef = New formRefAddEdit
        frmRef.WindowState = FormWindowState.Normal
        frmRef.Setup()
        frmRef.ShowItem = RefNum
        frmRef.ShowDialog()
    End Sub
    Public Function CheckBlocksRefs(ByRef OtherRefs As ArrayList, ByRef Msg As String, ByRef G As clsGame) As Boolean
        ' With no other refs there is nothing to check. Nothing in a Boolean function returns
        ' False, so Msg is left unchanged.
        If OtherRefs.Count = 0 Then Return Nothing
        Dim R As New clsRef
        Dim RBlocked As Boolean = False
        Dim RNotPref As Boolean = False
        Dim bReturn As Boolean = False
        Dim sBlocked As String = ""
        Dim sNotPref As String = ""
        Dim sName As String = ""

        ' Builds one query with an OR clause per other ref. For DIDs 7 and 9 the tail reads "and
        ' ((B.Block_DID=7 and ...) or (B.Block_DID=9 and ...))" once the trailing " or " is
        ' trimmed.
        clsGlobals.Sql = "Select * " & _
            "from RS_Blocks B " & _
            "where B.Chp_ID=" & clsGlobals.Chp_ID.ToString & " and " & _
            "B.UserType='R' and B.Ref_DID=" & DID.ToString & " " & _
            "and ("

        For Each X As clsRef In OtherRefs
            clsGlobals.Sql &= "(B.Block_DID=" & X.DID.ToString & " and B.Block_Subject=" & enumBlockSubject.RefSubject & " and (B.Block_Type=" & enumBlockType.Blocked & " or B.Block_Type=" & enumBlockType.NotPref & "))  or "
        Next

        ' Each clause ends with " or " (four characters). This cuts the last one off and closes
        ' the bracket opened above.
        clsGlobals.Sql = clsGlobals.Sql.Substring(0, clsGlobals.Sql.Length - 4) & ")"

        Dr2 = clsGlobals.Dbo.GenGetReader(clsGlobals.Sql)
        ' Any matching row, blocked or not preferred, makes the result True. Only the headings for
        ' kinds actually found are added to Msg.
        If Dr2.HasRows Then
            sBlocked = vbCrLf & NameFL & " has Other Ref(s) 'Blocked':" & vbCrLf
            sNotPref = vbCrLf & NameFL & " has Other Ref(s) 'Not Preferred':" & vbCrLf
            Do While Dr2.Read
                Dim Oid As Integer = Dr2("Block_DID")
                ' The one clsRef is reloaded for each row by its DID to get the other ref's
                ' display name.
                R.GetFromDB_DID(Oid)
                sName = R.NameFL
                If Dr2("Block_Type") = enumBlockType.Blocked Then
                    RBlocked = True
                    sBlocked &= sName & ": Blocked." & vbCrLf
                Else
                    RNotPref = True
                    sNotPref &= sName & ": Not Preferred." & vbCrLf
                End If
            Loop
            Dr2.Close()
            If RBlocked Then Msg &= sBlocked
            If RNotPref Then Msg &= sNotPref
            bReturn = True
        End If
        Dr2.Close()
        Return bReturn
    End Function
    ''' <summary>
    ''' Runs the ref-to-ref check first, then this ref's blocks on the club of the home team (Sc1),
    ''' on the home and visitor teams, and on the game site. Each section adds its own lines to Msg.
    ''' The result starts from CheckBlocksRefs and is only ever set to True afterwards, so it is
    ''' True if any section found a match.
    ''' </summary>
    Public Function CheckBlocks(ByRef OtherRefs As ArrayList, ByRef Msg As String, ByRef G As clsGame) As Boolean
        Dim R As New clsRef
        Dim T1 As New clsTeam
        Dim T2 As New clsTeam
        Dim T3 As New clsTeam
        Dim Sc1 As New clsSchClub
        Dim Sc2 As New clsSchClub
        Dim GS As New clsSite
        Dim Sc3 As New clsSchClub
        Dim Oid As Integer
        Dim Blocked As Boolean = False
        Dim NotPref As Boolean = False
        Dim bReturn As Boolean = False
        Dim sBlocked As String = ""
        Dim sNotPref As String = ""
        Dim sName As String = ""

        bReturn = CheckBlocksRefs(OtherRefs, Msg, G)

        ' Loads the game's teams, their clubs and its site so their DIDs can go into the block
        ' queries below.
        T1.GetFromDB(G.Home_ID)
        Sc1.GetFromDB(T1.SchClubID) 'Home
        T2.GetFromDB(G.Visitor_ID)
        Sc2.GetFromDB(T2.SchClubID) 'Visit
        GS.GetFromDB(G.Site_ID) 'Game Site

        'Check this Ref's Blocks / Not Pref on this game...

        'Blocked Sch. Orgs
        clsGlobals.Sql = "Select * " & _
            "from RS_Blocks B " & _
            "where B.Chp_ID=" & clsGlobals.Chp_ID.ToString & " and " & _
            "B.Ref_DID=" & DID.ToString & " and B.UserType='R' and B.Block_DID=" & Sc1.DID.ToString & " and B.Block_Subject=" & enumBlockSubject.SchClubSubject & " and (B.Block_Type=" & enumBlockType.Blocked & " or B.Block_Type=" & enumBlockType.NotPref & ") "
        Blocked = False
        NotPref = False
        sBlocked = ""
        sNotPref = ""

        Dr2 = clsGlobals.Dbo.GenGetReader(clsGlobals.Sql)
        If Dr2.HasRows Then
            sBlocked = vbCrLf & NameFL & " has " & DBPrefs.strOrgType & "(s) 'Blocked':" & vbCrLf
            sNotPref = vbCrLf & NameFL & " has " & DBPrefs.strOrgType & "(s) 'Not Preferred':" & vbCrLf
            Do While Dr2.Read
                Oid = Dr2("Block_DID")
                Sc3.GetFromDB_DID(Oid)
                sName = Sc3.TextA
                If Dr2("Block_Type") = enumBlockType.Blocked Then
                    Blocked = True
                    sBlocked &= sName & ": Blocked." & vbCrLf
                Else
                    NotPref = True
                    sNotPref &= sName & ": Not Preferred." & vbCrLf
                End If
            Loop
            Dr2.Close()
            If Blocked Then Msg &= sBlocked
            If NotPref Then Msg &= sNotPref
            bReturn = True
        End If
        Dr2.Close()

        'Blocked Teams
        clsGlobals.Sql = "Select * " & _
            "from RS_Blocks B " & _
            "where B.Chp_ID=" & clsGlobals.Chp_ID.ToString & " and " & _
            "B.Ref_DID=" & DID.ToString & " and B.UserType='R' and (B.Block_DID=" & T1.DID.ToString & " or B.Block_DID=" & T2.DID.ToString & ") and B.Block_Subject=" & enumBlockSubject.TeamSubject & " and (B.Block_Type=" & enumBlockType.Blocked & " or B.Block_Type=" & enumBlockType.NotPref & ") "
        ' Flags and text are reset per section, so one section's findings do not leak into
        ' another's heading.
        Blocked = False
        NotPref = False
        sBlocked = ""
        sNotPref = ""

        Dr2 = clsGlobals.Dbo.GenGetReader(clsGlobals.Sql)
        If Dr2.HasRows Then
            sBlocked = vbCrLf & NameFL & " has Team(s) 'Blocked':" & vbCrLf
            sNotPref = vbCrLf & NameFL & " has Team(s) 'Not Preferred':" & vbCrLf
            Do While Dr2.Read
                Oid = Dr2("Block_DID")
                T3.GetFromDB_DID(Oid)
                sName = T3.TextA
                If Dr2("Block_Type") = enumBlockType.Blocked Then
                    Blocked = True
                    sBlocked &= sName & ": Blocked." & vbCrLf
                Else
                    NotPref = True
                    sNotPref &= sName & ": Not Preferred." & vbCrLf
                End If
            Loop
            Dr2.Close()
            If Blocked Then Msg &= sBlocked
            If NotPref Then Msg &= sNotPref
            bReturn = True
        End If
        Dr2.Close()

        'Blocked Game Site
        clsGlobals.Sql = "Select * " & _
            "from RS_Blocks B " & _
            "where B.Chp_ID=" & clsGlobals.Chp_ID.ToString & " and " & _
            "B.Ref_DID=" & DID.ToString & " and B.UserType='R' and B.Block_DID=" & GS.DID.ToString & " and B.Block_Subject=" & enumBlockSubject.GameSiteSubject & " and (B.Block_Type=" & enumBlockType.Blocked & " or B.Block_Type=" & enumBlockType.NotPref & ") "
        Blocked = False
        NotPref = False
        sBlocked = ""
        sNotPref = ""

        Dr2 = clsGlobals.Dbo.GenGetReader(clsGlobals.Sql)
        If Dr2.HasRows Then
            sBlocked = vbCrLf & NameFL & " has Game Site 'Blocked':" & vbCrLf
            sNotPref = vbCrLf & NameFL & " has Game Site 'Not Preferred':" & vbCrLf
            Do While Dr2.Read
                Oid = Dr2("Block_DID")
                ' Reloads the site by the block row's DID. The query only matches GS.DID, so this
                ' is the same site loaded from G.Site_ID above.
                GS.GetFromDB_DID(Oid)
                sName = GS.TextA
                If Dr2("Block_Type") = enumBlockType.Blocked Then
                    Blocked = True
                    sBlocked &= sName & ": Blocked." & vbCrLf
                Else
                    NotPref = True
                    sNotPref &= sName & ": Not Preferred." & vbCrLf
                End If
            Loop
            Dr2.Close()
            If Blocked Then Msg &= sBlocked
            If NotPref Then Msg &= sNotPref
            bReturn = True
        End If
        Dr2.Close()
        Return bReturn
    End Function
    Public Function CheckIfRefAvailable(ByRef CurGame As clsGame, ByVal dy As Date, ByRef Msg As String) As Boolean
        'This checks to make sure Ref is
        'A) Active
        'B) Doesn't have another game at that time
        '    - Not same time and
        '    - not w/in GameMinuteLength of each other
        'C) Is available on that date/time
        '    - Not before TimeAvailable
        '    - Not on a whole UnAvailableDay
        '    - Not within the times of a PartialDay UnAvailableDay

        Dim tb As New DataTable
        ' The checks do not stop at the first failure. Each appends its reason to Msg and clears
        ' the flag, so the caller sees every reason at once.
        Dim bReturnVal As Boolean = True
        Dim G As clsGame, GID As Integer
        Dim Sql As String

        Try
            'If not active then return false
            If ActiveFlag = "N" Then
                Msg &= NameFL & " is currently InActive." & vbCrLf
                bReturnVal = False
            End If

            'DATE is Unavailable?
            Sql = "Select * from RS_UnAvailableDays U " _
            & "left Join RS_Refs R on U.Ref_ID=R.Ref_ID where R.Ref_ID=" & ID.ToString _
            & " and ((U.PartialDay=0 and (" & clsGlobals.Dbo.SqlDate(dy) & " = UnavailableDay or (U.MultiDay=1 and " _
            & clsGlobals.Dbo.SqlDate(dy) & " >= UnavailableDay and " & clsGlobals.Dbo.SqlDate(dy) & " <= UADayEnd))) or (U.PartialDay=1 and " _
            & clsGlobals.Dbo.SqlDateTime(dy) & " >= StartTime and " & clsGlobals.Dbo.SqlDateTime(dy) & " <= EndTime))" _
            & " and U.Chp_ID=" & clsGlobals.Chp_ID.ToString & " "
            Dr2 = clsGlobals.Dbo.GenGetReader(Sql)
            If Dr2.HasRows Then
                Msg &= NameFL & " is unavailable at " & dy.ToString("g") & "." & vbCrLf
                Dr2.Close()
                bReturnVal = False
            End If
            Dr2.Close()

            ' The query only finds candidate games. Each one is then reloaded and sorted into an
            ' exact-time clash or a within-game-length clash. For example, with GameMinuteLength
            ' 60, a game at 10:00 and another at 10:45 are 45 minutes apart, which is ≤ 60, so
            ' they are reported.
            If RefAssignmentConflict(CurGame.ItemID, ID, dy, tb, DBPrefs.GameMinuteLength) Then
                G = New clsGame
                For Each rw As DataRow In tb.Rows
                    GID = rw("Game_ID")
                    G.GetFromDB(GID)
                    ' The current game and rows whose game did not load (ItemID 0) are skipped.
                    If Not (G.ItemID = CurGame.ID) And G.ItemID > 0 Then
                        If dy = G.GameDate Then
                            Msg &= NameFL & " has another Game (Game_ID: " & G.ItemID.ToString & ") on " & dy.ToString("d") & " at " & dy.ToString("hh:mm tt") & "." & vbCrLf
                            bReturnVal = False
                        ElseIf Math.Abs(DateDiff(DateInterval.Minute, dy, G.GameDate)) <= DBPrefs.GameMinuteLength Then
                            Msg &= NameFL & " has another Game (Game_ID: " & G.ItemID.ToString & ") on " & G.GameDate.ToString("d") & " at " & G.GameDate.ToString("hh:mm tt") & " (Game Length: " & DBPrefs.GameMinuteLength.ToString & " Minutes)." & vbCrLf
                            bReturnVal = False
                        End If
                    End If
                Next
            End If
            ' Finds the ref only if the earliest start time is later than the game's time of day.
            ' An empty or null TimeAvailable counts as '12:00 PM'. For example, '5:00 PM' against
            ' a 03:30 PM game makes the ref unavailable; with no value, a 10:00 AM game is also
            ' rejected.
            Sql = "Select R.Ref_ID, TimeAvailable from RS_Refs R where R.Ref_ID=" & ID.ToString & " and " & clsGlobals.Dbo.SqlCDate(clsGlobals.Dbo.Sqliif("Len(" & clsGlobals.Dbo.SqlNvl("TimeAvailable", "''") & ")>0", "TimeAvailable", "'12:00 PM'")) & " > " & clsGlobals.Dbo.SqlCDate("'" & dy.ToString("hh:mm tt") & "'") & " and Chp_ID = " & clsGlobals.Chp_ID.ToString
            Dr2 = clsGlobals.Dbo.GenGetReader(Sql)
            If Dr2.HasRows Then
                Dr2.Read()
                Msg &= NameFL & " is unavailable at " & dy.ToString("g") & " because Earliest Start Time is: " & Dr2("TimeAvailable").ToString & "." & vbCrLf
                bReturnVal = False
            End If
            Dr2.Close()
            Dr2.Dispose()
            Return bReturnVal
        Catch ex As Exception
            ' Any exception in the checks reports a generic message and returns False, so the ref
            ' is treated as unavailable.
            Msg &= "Unable to Access Ref Availablity in Ref Sched Database." & vbCrLf
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Returns True when the ref has another game whose start lies within GameLen − 1 minutes
    ''' either side of dy, ends included. For example, GameLen 90 and dy 14:00 search 12:31 to
    ''' 15:29. The matching IDs come back through tblotherGameIDs. On error it shows a message and
    ''' returns False, leaving the table as passed in.
    ''' </summary>
    Public Function RefAssignmentConflict(ByVal CurGameID As Integer, ByVal RefID As Integer, ByVal dy As Date, ByRef tblotherGameIDs As DataTable, ByVal GameLen As Integer) As Boolean
        Try
            'gets other games w/in GameMinuteLength of this date
            Dim gsql As String = "Select G.Game_ID from (RS_RefGame A left join RS_Games G on A.Game_ID=G.Game_ID) " _
            & "Where G.Game_ID<>" & CurGameID.ToString & " and A.Ref_ID=" & RefID.ToString _
            & " and (" & Dbo.SqlDateTime(CDate(dy.ToString)) & " = G.GameDate" _
            & " or (" & Dbo.SqlDateTime(CDate(dy.ToString)) & " <= G.GameDate" _
            & " and " & Dbo.SqlDateTime(CDate(dy.AddMinutes(GameLen - 1).ToString)) & " >= G.GameDate) or (" _
            & Dbo.SqlDateTime(CDate(dy.ToString)) & " >= G.GameDate" _
            & " and " & Dbo.SqlDateTime(CDate(dy.AddMinutes(-(GameLen - 1)).ToString)) _
            & " <= G.GameDate)) "
            tblotherGameIDs = Dbo.GetTab(gsql, "GameConflicts")
            If tblotherGameIDs.Rows.Count > 0 Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            MessageBox.Show("Problem Finding Ref Assignment Conflict:" & ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Builds only the SELECT column list (DID aliased as RID); the text ends with no FROM.
    ''' Image_Content is included only when bAddImage is True. StartDate and the fees are formatted
    ''' by Dbo for display.
    ''' </summary>
    Public Overrides Function GridFlds(ByRef bAddImage As Boolean) As String
        Dim Sql As String
        Sql = "Select R.Ref_ID,R.DID as RID, "
        If bAddImage Then Sql &= "Image_Content, "
        Sql &= "Firstname,Lastname,StreetAddr,City,State,Zip,HomePhone,WorkPhone,CellPhone," _
            & Dbo.SqlFormatDate("StartDate", 2) & " as StartDate,ActiveFlag,Class,DuesPaid," _
            & Dbo.SqlCurrency("FeesOwed", True) & " as FeesOwed," _
            & Dbo.SqlCurrency("FeesDue", True) & " as FeesDue,MeetingsAttended,RulesIntAttended,Email "
        Return Sql
    End Function
End Class
