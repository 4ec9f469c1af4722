Option Explicit On

Imports RSCode

<Serializable()> Public Class clsLeague
    Inherits clsItem
    ''' <summary>
    ''' League name, matched exactly within a chapter by GetItemIDFromDBSql and
    ''' GetItemTextFromDBSql. IsOkToRemoveFromDB also compares it to RS_Teams.TeamType, so teams
    ''' refer to a league by this text rather than by League_ID.
    ''' </summary>
    Public League As String = ""
    ''' <summary>
    ''' Defaults to 0 on a new object, but GetData replaces it with DBPrefs.DefHRFee when the column
    ''' is null.
    ''' </summary>
    Public Ref1Fee As Double = 0.0D
    ''' <summary>
    ''' Defaults to 0 on a new object, but GetData replaces it with DBPrefs.DefRefFee when the
    ''' column is null.
    ''' </summary>
    Public Ref2Fee As Double = 0.0D

    ''' <summary>
    ''' A fresh league starts with ItemID 0 and uses "LeagueDID" as the name of its DID field.
    ''' </summary>
    Public Sub New()

        MyBase.New()
        Me.ItemID = 0
        Me.DIDfld = "LeagueDID"
        Me.ItemType = "League"
    End Sub
    ''' <summary>
    ''' Doubles every single quote so the value can sit inside a '...' SQL literal, e.g. O'Neil
    ''' becomes O''Neil; the same helper appears in clsPlayer.
    ''' </summary>
    Private Shared Function SqlText(ByVal s As String) As String
        Return Replace(s, "'", "''")
    End Function
    Public Overrides ReadOnly Property TextA() As String
        Get
            TextA = League
        End Get
    End Property
    ''' <summary>
    ''' DID and Chp_ID are written unquoted and the name quoted. For DID 7, Chp_ID 3 and League
    ''' "U10" the text starts "values (7,3,'U10',". League_ID is not in the column list.
    ''' </summary>
    Public Overrides Function AddtoDBSql() As String


        AddtoDBSql = "Insert into RS_Leagues (DID,Chp_ID,League,Ref1Fee,Ref2Fee) values (" & DID.ToString & "," & Chp_ID & "," & "'" & SqlText(League) & "'," & Dbo.SqlMoney(Ref1Fee) & "," & Dbo.SqlMoney(Ref2Fee) & ")"

    End Function
    ''' <summary>
    ''' Matches on League_Id alone and leaves DID and Chp_ID unchanged, so ItemID must already hold
    ''' the row's ID, e.g. as set by GetData.
    ''' </summary>
    Public Overrides Function SavetoDBSql() As String


        SavetoDBSql = "Update RS_Leagues Set League='" & SqlText(League) & "',Ref1Fee=" & Dbo.SqlMoney(Ref1Fee) & ", Ref2Fee=" & Dbo.SqlMoney(Ref2Fee) & " where League_Id=" & ItemID
    End Function
    ''' <summary>
    ''' Deletes by ID without checking teams. Callers that must keep teams consistent have to call
    ''' IsOkToRemoveFromDB first.
    ''' </summary>
    Public Overrides Function RemoveFromDB() As Boolean
        'removes Item from memory and permanent database, returns true on success

        Dim Sql As String
        ' NoWrite stops the call before any SQL runs.
        If NoWrite() Then Return False

        Try
            Sql = "Delete from RS_Leagues where League_Id=" & ItemID
            Dbo.GenNonQuerySql((Sql))
            Return True
        Catch ex As Exception
            MessageBox.Show("Unable to read Games/Leagues Table in Database." & ControlChars.CrLf & "Table may be in Edit mode.")
            Return False
        End Try

    End Function


    ''' <summary>
    ''' Aliases the table as L and copies League into an ItemText column, which GetData reads. Every
    ''' lookup below appends its own Where clause to this text.
    ''' </summary>
    Public Overrides Function GetFldsFromDBSql() As String

        Return "Select L.*,L.League as ItemText From RS_Leagues L "


    End Function
    ''' <summary>
    ''' Looks up a league by chapter plus DID, not by League_ID.
    ''' </summary>
    Public Overrides Function GetItemFromDBSql_DID() As String

        Return GetFldsFromDBSql() & " Where L.Chp_ID=" & Chp_ID.ToString & " and L.DID=" & DID

    End Function
    Public Overrides Function GetItemFromDBSql() As String

        Return GetFldsFromDBSql() & " where L.League_ID=" & ItemID

    End Function
    ''' <summary>
    ''' If a chapter held two leagues with the same name, this query would match both.
    ''' ChkUniqueLeagueNames exists to keep names unique per chapter.
    ''' </summary>
    Public Overrides Function GetItemIDFromDBSql() As String

        Return "Select League_ID From RS_Leagues Where League='" & SqlText(League) & "' and Chp_ID=" & Chp_ID.ToString

    End Function

    ''' <summary>
    ''' Constraints is appended straight after the Chp_ID comparison, so it must be empty or text
    ''' that can follow it directly, such as " and ...". Results are sorted by name.
    ''' </summary>
    Public Overrides Function GetItemsFromDBSql() As String

        Return GetFldsFromDBSql() & " Where L.Chp_ID=" & Chp_ID.ToString & Constraints & " Order by L.League "

    End Function
    ''' <summary>
    ''' Exact name match within the current chapter.
    ''' </summary>
    Public Overrides Function GetItemTextFromDBSql() As String

        Return GetFldsFromDBSql() & " Where L.Chp_ID=" & Chp_ID.ToString & " and League='" & SqlText(League) & "'  "

    End Function
    ''' <summary>
    ''' Every field is reset before reading, so an object reused for several rows never keeps a
    ''' value from the previous row. Only non-null columns then overwrite the defaults. League_ID is
    ''' read without a null check.
    ''' </summary>
    Public Overrides Sub GetData(ByVal Rw As OleDb.OleDbDataReader)

        Me.ItemID = Rw("League_ID")
        Me.DID = Nothing
        Me.ItemText = ""
        Me.League = ""
        Ref1Fee = DBPrefs.DefHRFee
        Ref2Fee = DBPrefs.DefRefFee

        If Not IsDBNull(Rw("DID")) Then DID = Rw("DID")
        If Not IsDBNull(Rw("ItemText")) Then Me.ItemText = Rw("ItemText")
        If Not IsDBNull(Rw("League")) Then Me.League = Rw("League")
        If Not IsDBNull(Rw("Ref1Fee")) Then Me.Ref1Fee = Rw("Ref1Fee")
        If Not IsDBNull(Rw("Ref2Fee")) Then Me.Ref2Fee = Rw("Ref2Fee")

    End Sub
    ''' <summary>
    ''' Refuses deletion while any team in this chapter has TeamType equal to this league's name.
    ''' For example, with 3 such teams it shows "... has 3 Teams ..." and returns False without
    ''' asking. Otherwise it asks only when bAsk is set. Any exception counts as a refusal.
    ''' </summary>
    Public Overrides Function IsOkToRemoveFromDB(ByVal bAsk As Boolean) As Boolean
        'if return false then don't Remove, else, can Remove
        Dim bResp As Boolean = True
        Dim NTs As Integer

        Try

            Sql = "Select Count(*) from RS_Teams where RS_Teams.TeamType='" & SqlText(League) & "' and  Chp_ID=" & Chp_ID.ToString

            ' NTs starts at 0 and is tested right after this call.
            Dbo.GetSingleValueOrFirst(Sql, "TeamsinLeague", NTs)
            If NTs > 0 Then
                MessageBox.Show(Me.Text & " has " & NTs & " Teams in that League.  Delete or change those Teams, then delete League.")
                Return False
            End If

            If bAsk Then
                ' Only a Yes answer allows the delete; No gives False.
                bResp = (MessageBox.Show("Delete League: " & Me.Text & "?", "Delete League?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes)
            Else
                bResp = True
            End If

            Return bResp

        Catch ex As Exception
            MessageBox.Show("Unable to read Leagues Table in Database." & ControlChars.CrLf & "Table may be in Edit mode.")
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Each call builds a new formLeagueAddEdit, runs Setup, then sets ShowItem, and opens it
    ''' modally. Control returns only after the form closes.
    ''' </summary>
    Public Overrides Sub Show(ByVal LeagueNum As Integer)

        frmLeague = New formLeagueAddEdit
        frmLeague.WindowState = FormWindowState.Normal
        frmLeague.Setup()
        frmLeague.ShowItem = LeagueNum
        frmLeague.BringToFront()
        frmLeague.ShowDialog()

    End Sub
End Class
''' <summary>
''' Holds the chapter's leagues in the inherited oItems. LNew is the item that import and
''' default-setting code write into.
''' </summary>
Public Class clsLeagues
    Inherits clsItems
    Private L As clsLeague
    ''' <summary>
    ''' Set by GetNewItem and sometimes by SetNewRecordDefaults. SetFieldValue writes into it, so
    ''' GetNewItem must run before importing fields, or every field assignment fails.
    ''' </summary>
    Public LNew As clsLeague
    ''' <summary>
    ''' Like the three fields below, reset only by SetCols.
    ''' </summary>
    Dim NSchClubsAlreadyExist As Int32
    Dim NSchClubsAdded As Int32
    Dim SchClubAddMess As String = ""
    Dim MessSchClubsAdded As String = ""
    ''' <summary>
    ''' ListName appears in import error prompts. SetCols runs here so the import column arrays
    ''' exist as soon as the list is built.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Me.ListName = "Leagues"
        SetCols()
    End Sub
    ''' <summary>
    ''' Walks oItems in enumerator order and keeps a list of trimmed names already seen. The first
    ''' holder of a name keeps it; later duplicates get the smallest numeric suffix not yet taken.
    ''' For example, "U10", "U10 " and "U10" become "U10", "U101" and "U102". The comparison is
    ''' case-sensitive.
    ''' </summary>
    Public Sub ChkUniqueLeagueNames()


        Dim MadeUniqOK As Boolean
        Dim UnqLeaguesList As New ArrayList
        Dim UnqLeagueName As String
        Dim Nunq As Integer

        ' The local L declared inside this loop hides the class field of the same name.
        Dim de As IDictionaryEnumerator = oItems.GetEnumerator()
        While de.MoveNext()
            Dim de2 As DictionaryEntry = CType(de.Current, DictionaryEntry)
            Dim L As clsLeague = CType(de2.Value, clsLeague)

            UnqLeagueName = L.League.Trim
            Nunq = 0
            Do While UnqLeaguesList.Contains(UnqLeagueName)
                ' The prompt appears at most once, at the first duplicate. Nothing has been
                ' renamed before that point, so answering No leaves every name unchanged.
                If Not MadeUniqOK Then
                    If MessageBox.Show("Ref Scheduler Leagues Names should be unique.  They are not in this database chapter:" + ControlChars.CrLf + ControlChars.CrLf + "Database: " + Dbo.DbName + ControlChars.CrLf + "Chapter: " + Chapter_Code + ControlChars.CrLf + ControlChars.CrLf + "Do you want Ref Scheduler to make the Leagues Names unique?", "Ref Scheduler Database Update", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Return
                    MadeUniqOK = True
                End If
                Nunq += 1
                ' The suffix is added to the trimmed original each time, e.g. "U101", then "U102",
                ' never "U1012".
                UnqLeagueName = L.League.Trim + Nunq.ToString
            Loop

            ' Only renamed leagues are written back, each one through its own SavetoDB call.
            If Nunq > 0 Then
                L.League = UnqLeagueName
                L.SavetoDB()
            End If
            ' The final name, suffixed or not, is recorded so later items are compared against it.
            UnqLeaguesList.Add(UnqLeagueName)

        End While


    End Sub
    ''' <summary>
    ''' When ID is not a key in oItems, LNew keeps whatever it held before, and that object is still
    ''' renamed "(new)" if it exists.
    ''' </summary>
    Public Overrides Sub SetNewRecordDefaults(ByVal ID As Integer)

        If oItems.Contains(ID) Then
            LNew = oItems.Item(ID)

        End If
        If Not (LNew Is Nothing) Then
            LNew.League = "(new)"


        End If


    End Sub
    ''' <summary>
    ''' Deletes every league in the chapter without the team check used by IsOkToRemoveFromDB. It
    ''' then reloads from the database so oItems matches the emptied table.
    ''' </summary>
    Public Overrides Function DeleteAllItems() As Boolean
        If NoWrite() Then Return False

        Dbo.GenNonQuerySql("Delete from RS_Leagues Where Chp_ID=" + Chp_ID.ToString)
        GetItemsFromDB()
        Return True


    End Function
    ''' <summary>
    ''' Matching is exact: case-sensitive and untrimmed. Item is ByRef and is overwritten with each
    ''' enumerated league during the scan. Returns True only when exactly one league matches.
    ''' </summary>
    Public Function FindItemWithLeagueText(ByVal League As String, ByRef Item As clsLeague) As Boolean

        Dim Nm As Integer = 0
        Dim Itemx As clsLeague = Nothing

        Dim de As IDictionaryEnumerator = oItems.GetEnumerator()
        While de.MoveNext()
            Dim de2 As DictionaryEntry = CType(de.Current, DictionaryEntry)
            Item = CType(de2.Value, clsLeague)

            If Item.League = League Then
                Nm += 1
                Itemx = Item
            End If

        End While

        If Nm = 1 Then
            Item = Itemx
            Return True
        Else
            ' Shown for zero matches as well as for several.
            MessageBox.Show("League Name '" & League & "' is not unique.  League Name must be unique.", "League Name is not Unique", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            ' With an empty oItems, Item keeps its incoming value.
            If oItems.Count > 0 Then Item = oItems.Item(0)
            Return False
        End If

    End Function
    ''' <summary>
    ''' The arrays are sized New String(4), which in VB gives five slots, 0 to 4. Their order must
    ''' match the Case numbers in SetFieldValue. ImpColLoc is only allocated here, not filled.
    ''' </summary>
    Public Overrides Sub SetCols()
        NSchClubsAlreadyExist = 0 : NSchClubsAdded = 0 : SchClubAddMess = ""
        MessSchClubsAdded = ""

        NImpCols = 4
        ImpColNames = New String(NImpCols) {}
        ImpColLoc = New Integer(NImpCols) {}


        ImpColNames(0) = "League_ID"
        ImpColNames(1) = "League"
        ImpColNames(2) = "Ref1Fee"
        ImpColNames(3) = "Ref2Fee"
        ImpColNames(4) = "DID"

    End Sub
    ''' <summary>
    ''' Each call creates a fresh league and stores it in both LNew and the inherited INew, so later
    ''' SetFieldValue calls fill this object.
    ''' </summary>
    Public Overrides Function GetNewItem() As clsItem

        LNew = CType(GetItemOfType(), clsLeague)

        Me.INew = LNew
        GetNewItem = LNew

    End Function
    Public Overrides Function GetItemOfType() As clsItem
        GetItemOfType = New clsLeague
    End Function
    ''' <summary>
    ''' Filters on Chp_ID2 rather than Chp_ID. The returned text depends only on that value, not on
    ''' Db.
    ''' </summary>
    Public Overrides Function DBSql(ByVal Db As clsDbo) As String


        Return "Select L.* from RS_Leagues L Where L.Chp_ID=" & Chp_ID2.ToString

    End Function

    ''' <summary>
    ''' j is an index into ImpColNames and tmp is the raw text of that column. Case 0 passes the ID
    ''' back through IDinDb2 instead of storing it on LNew. A failed conversion such as CDbl("abc")
    ''' leaves the field unchanged and asks the user; No returns False, Yes returns True.
    ''' </summary>
    Public Overrides Function SetFieldValue(ByVal j As Integer, ByRef tmp As String, ByRef IDinDb2 As Integer) As Boolean

        Try

            Select Case j
                Case 0
                    IDinDb2 = CInt(tmp)
                Case 1
                    LNew.League = tmp
                Case 2
                    LNew.Ref1Fee = CDbl(tmp)
                Case 3
                    LNew.Ref2Fee = CDbl(tmp)
                Case 4
                    LNew.DID = CInt(tmp)
                Case -1
            End Select

        Catch ex As Exception

            If MessageBox.Show("Import Problem: " & ex.Message & ControlChars.CrLf & ControlChars.CrLf & _
                                "Do you want to continue the Importing " & ListName & "?", "Import Problem", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Return False

        End Try
        Return True
    End Function
End Class
''' <summary>
''' A player row in RS_Players, scoped to a chapter. Text fields are stored quoted, and Clss and
''' Password map to the Class and InternetPassword columns.
''' </summary>
Public Class clsPlayer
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
    ''' <summary>
    ''' StartDate and BirthDate take the construction time until a row is loaded.
    ''' </summary>
    Public StartDate As DateTime = Now
    ''' <summary>
    ''' Has no initializer, so it holds DateTime.MinValue until GetData finds a non-null
    ''' LastLoginDate. Only the insert writes it.
    ''' </summary>
    Public LastLoginDate As DateTime

    Public PlyrPosition As String = ""
    Public Clss As String = ""
    Public Password As String = ""

    ''' <summary>
    ''' A one-byte array means "no image". AddtoDB saves the image only when the length is above 1,
    ''' then resets it to one byte.
    ''' </summary>
    Public Image_Bytes(0) As Byte
    Public League As String = ""
    Public NickName As String = ""

    Public Team_ID As Integer
    Public SchClub_ID As Integer
    Public BirthDate As DateTime = Now


    Public Sub New()

        MyBase.New()
        Me.ItemID = 0
        Me.DIDfld = "PlayerDID"
        Me.ItemType = "Player"
        Me.Lastname = ""
        Me.StartDate = Now

    End Sub
    Private Shared Function SqlText(ByVal s As String) As String
        Return Replace(s, "'", "''")
    End Function
    ''' <summary>
    ''' Same "Last, First" form as the ItemText column built in GetFldsFromDBSql and compared in
    ''' GetItemTextFromDBSql.
    ''' </summary>
    Public Overrides ReadOnly Property TextA() As String
        Get
            TextA = Lastname & ", " & Firstname
        End Get
    End Property
    ''' <summary>
    ''' No separator: "Smith" and "Ann" give "SmithAnn". Only the outer spaces are trimmed.
    ''' </summary>
    Public Overrides ReadOnly Property TextARaw() As String
        Get
            TextARaw = (Lastname & Firstname).Trim
        End Get
    End Property

    Public ReadOnly Property NameFL() As String
        Get
            NameFL = Firstname & " " & Lastname
        End Get
    End Property
    ''' <summary>
    ''' Separators stay even when parts are empty; all-empty fields give ", ,  ".
    ''' </summary>
    Public ReadOnly Property Address() As String
        Get
            Address = StreetAddr & ", " & City & ", " & State & " " & Zip
        End Get
    End Property
    ''' <summary>
    ''' Chp_ID comes from clsGlobals here. Dates go through SqlDate, but LastLoginDate goes through
    ''' SqlDateTime so its time part is kept.
    ''' </summary>
    Public Overrides Function AddtoDBSql() As String

        Return "Insert into RS_Players (DID,Chp_ID,Team_ID,SchClub_ID,FirstName,LastName,StreetAddr,City,State,Zip,HomePhone,WorkPhone,CellPhone,Email,StartDate,BirthDate,ActiveFlag,PlyrPosition,Class,InternetPassword,LastLoginDate ) values (" & DID.ToString & "," & clsGlobals.Chp_ID.ToString & "," & Team_ID.ToString & "," & SchClub_ID.ToString & "," & "'" & SqlText(Firstname) & "'," & "'" & SqlText(Lastname) & "'," & "'" & SqlText(StreetAddr) & "'," & "'" & SqlText(City) & "'," & "'" & SqlText(State) & "'," & "'" & SqlText(Zip) & "'," & "'" & SqlText(HomePhone) & "'," & "'" & SqlText(WorkPhone) & "'," & "'" & SqlText(CellPhone) & "'," & "'" & SqlText(Email) & "'," & clsGlobals.Dbo.SqlDate(StartDate) & "," & clsGlobals.Dbo.SqlDate(BirthDate) & ",'" & SqlText(ActiveFlag) & "','" & SqlText(PlyrPosition) & "','" & SqlText(Clss) & "','" & SqlText(Password) & "'," & clsGlobals.Dbo.SqlDateTime(LastLoginDate) & " )"

    End Function
    ''' <summary>
    ''' Order matters: the DID is set before the SQL is built so the insert carries it. ItemID is
    ''' read back by first name, last name and chapter after the insert, and the image is saved only
    ''' once that ID exists. An exception after the insert returns False even though the row was
    ''' already added.
    ''' </summary>
    Public Overrides Function AddtoDB(ByVal bNotify As Boolean, ByVal bNextDID As Boolean) As Boolean
        Dim Sql As String
        If NoWrite() Then Return False

        Try

            If bNextDID Then DID = NextDID()
            Sql = AddtoDBSql()
            Dbo.GenNonQuerySql((Sql))
            ItemID = GetItemIDFromDB()

            If Image_Bytes.Length > 1 Then
                Dbo.SaveImageToDatabase(Image_Bytes, 2, ItemID)
                Image_Bytes = New Byte(0) {}
            End If

            If bNotify Then MessageBox.Show(Lastname & ", " & Firstname & " added.")
            Return True
        Catch ex As Exception
            MessageBox.Show("Error adding Player: " & Lastname & ", " & Firstname & " ." & ControlChars.CrLf & ex.Message)
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Updates every stored field except DID and LastLoginDate, matching on both Player_Id and
    ''' Chp_ID.
    ''' </summary>
    Public Overrides Function SavetoDBSql() As String

        Return "Update RS_Players Set Team_ID=" & Team_ID.ToString & ",SchClub_ID=" & SchClub_ID.ToString & ",Firstname='" & SqlText(Firstname) & "',Lastname='" & SqlText(Lastname) & "',StreetAddr='" & SqlText(StreetAddr) & "',City='" & SqlText(City) & "',State='" & SqlText(State) & "',Zip='" & SqlText(Zip) & "',HomePhone='" & SqlText(HomePhone) & "',WorkPhone='" & SqlText(WorkPhone) & "',CellPhone='" & SqlText(CellPhone) & "'," & "Email='" & SqlText(Email) & "',StartDate=" & Dbo.SqlDate(StartDate) & ", BirthDate=" & Dbo.SqlDate(BirthDate) & ", ActiveFlag='" & SqlText(ActiveFlag) & "',PlyrPosition='" & SqlText(PlyrPosition) & "',Class='" & SqlText(Clss) & "',InternetPassword='" & SqlText(Password) & "' where Player_Id=" & ItemID & " and Chp_ID=" & Chp_ID.ToString

    End Function
    ''' <summary>
    ''' Same as SavetoDBSql but without StartDate, ActiveFlag, PlyrPosition and Class, so those
    ''' columns keep their stored values.
    ''' </summary>
    Public Function SavePersonalInfotoDBSql() As String

        Return "Update RS_Players Set Team_ID=" & Team_ID.ToString & ",SchClub_ID=" & SchClub_ID.ToString & ",Firstname='" & SqlText(Firstname) & "',Lastname='" & SqlText(Lastname) & "',StreetAddr='" & SqlText(StreetAddr) & "',City='" & SqlText(City) & "',State='" & SqlText(State) & "',Zip='" & SqlText(Zip) & "',HomePhone='" & SqlText(HomePhone) & "',WorkPhone='" & SqlText(WorkPhone) & "',CellPhone='" & SqlText(CellPhone) & "',Email='" & SqlText(Email) & "',BirthDate=" & Dbo.SqlDate(BirthDate) & ", InternetPassword='" & SqlText(Password) & "' where Player_ID=" & ItemID & " and Chp_ID=" & Chp_ID.ToString

    End Function
    Public Overrides Function SavetoDB() As Boolean
        Dim Sql As String
        If NoWrite() Then Return False

        Try
            Sql = SavetoDBSql()
            Dbo.GenNonQuerySql((Sql))
        Catch ex As Exception
            MessageBox.Show("Error updating Player: " & Lastname & ", " & Firstname & " ." & ControlChars.CrLf & ex.Message)
            Return False
        End Try
        Return True

    End Function
    Public Function SavePersonalInfotoDB() As Boolean
        Dim Sql As String
        If NoWrite() Then Return False

        Try

            Sql = SavePersonalInfotoDBSql()

            Dbo.GenNonQuerySql((Sql))
        Catch ex As Exception
            MessageBox.Show("Error updating Player: " & Lastname & ", " & Firstname & " ." & ControlChars.CrLf & ex.Message)
            Return False
        End Try
        Return True

    End Function
    ''' <summary>
    ''' No dependent-row check here: only the optional confirmation decides.
    ''' </summary>
    Public Overrides Function IsOkToRemoveFromDB(ByVal bAsk As Boolean) As Boolean
        'if return false then don't Remove, else, can Remove
        Dim bResp As Boolean = True

        Try
            If bAsk Then
                bResp = (MessageBox.Show("Delete Player: " & Me.Text & "?", "Delete Player?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes)
            Else
                bResp = True
            End If

            Return bResp

        Catch ex As Exception
            MessageBox.Show("Unable to read RS_Players Table in Database." & ControlChars.CrLf & "Table may be in Edit mode.")
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Matches on Player_ID alone, unlike the update, which also filters by chapter.
    ''' </summary>
    Public Overrides Function RemoveFromDB() As Boolean
        Dim Sql As String
        If NoWrite() Then Return False

        Try
            Sql = "Delete from RS_Players where Player_ID=" & ItemID
            Dbo.GenNonQuerySql((Sql))
        Catch ex As Exception
            MessageBox.Show("Error deleting Player: " & Lastname & ", " & Firstname & " ." & ControlChars.CrLf & ex.Message)
            Return False
        End Try
        Return True

    End Function
    ''' <summary>
    ''' Builds ItemText with + concatenation in SQL, giving "Last, First" to match TextA.
    ''' </summary>
    Public Overrides Function GetFldsFromDBSql() As String

        Return "Select *,Lastname+', '+Firstname as ItemText from RS_Players "

    End Function
    Public Overrides Function GetItemFromDBSql() As String

        Return GetFldsFromDBSql() & " where Player_ID=" & ItemID

    End Function
    Public Overrides Function GetItemIDFromDBSql() As String

        Return "Select Player_ID From RS_Players Where Firstname='" & SqlText(Firstname) & "' and Lastname='" & SqlText(Lastname) & "' " & " and Chp_ID=" & Chp_ID.ToString

    End Function
    ''' <summary>
    ''' Both sides are upper-cased, so the lookup ignores case; Dbo.SqlUpper supplies the function
    ''' name used on the database side.
    ''' </summary>
    Public Overrides Function GetItemTextFromDBSql() As String

        Return GetFldsFromDBSql() & " Where Chp_ID=" & Chp_ID.ToString & " and " & Dbo.SqlUpper() & "(Lastname+', '+Firstname)='" & SqlText(Me.ItemText.ToUpper) & "' "

    End Function
    Public Overrides Function GetItemsFromDBSql() As String

        Return GetFldsFromDBSql() & " Where Chp_ID=" & Chp_ID.ToString & Constraints & " Order by Lastname,Firstname "

    End Function
    ''' <summary>
    ''' Defaults first, then non-null columns. A null State falls back to DBPrefs.gState, a null
    ''' password to DBPrefs.strDefRefIntPassword, ActiveFlag to "Y", and both dates to the current
    ''' time. Team_ID and SchClub_ID become 0, and Image_Bytes is not touched.
    ''' </summary>
    Public Overrides Sub GetData(ByVal Rw As OleDb.OleDbDataReader)

        ItemID = Rw("Player_ID")
        DID = Nothing
        Team_ID = Nothing
        SchClub_ID = Nothing
        ItemText = ""
        Firstname = ""
        Lastname = ""
        StreetAddr = ""
        City = ""
        State = clsGlobals.DBPrefs.gState
        Zip = ""
        HomePhone = ""
        WorkPhone = ""
        CellPhone = ""
        Firstname = ""
        Lastname = ""
        Email = ""
        StartDate = Now
        BirthDate = Now
        ActiveFlag = "Y"
        PlyrPosition = ""
        Clss = ""
        Password = clsGlobals.DBPrefs.strDefRefIntPassword

        If Not IsDBNull(Rw("DID")) Then DID = Rw("DID")
        If Not IsDBNull(Rw("Team_ID")) Then Team_ID = Rw("Team_ID")
        If Not IsDBNull(Rw("SchClub_ID")) Then SchClub_ID = Rw("SchClub_ID")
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
        If Not IsDBNull(Rw("StartDate")) Then StartDate = Rw("StartDate")
        If Not IsDBNull(Rw("BirthDate")) Then BirthDate = Rw("BirthDate")
        If Not IsDBNull(Rw("ActiveFlag")) Then ActiveFlag = Rw("ActiveFlag")
        If Not IsDBNull(Rw("PlyrPosition")) Then PlyrPosition = Rw("PlyrPosition")
        If Not IsDBNull(Rw("Class")) Then Clss = Rw("Class")
        If Not IsDBNull(Rw("InternetPassword")) Then Password = Rw("InternetPassword")
        If Not IsDBNull(Rw("LastLoginDate")) Then LastLoginDate = Rw("LastLoginDate")


    End Sub
    ''' <summary>
    ''' Builds a new formPlayerAddEdit each call, runs Setup before setting ShowItem, and blocks
    ''' until the modal form closes.
    ''' </summary>
    Public Overrides Sub Show(ByVal RefNum As Integer)

        frmPlayer = New formPlayerAddEdit
        frmPlayer.WindowState = FormWindowState.Normal
        frmPlayer.Setup()
        frmPlayer.ShowItem = RefNum
        frmPlayer.ShowDialog()

    End Sub



End Class
