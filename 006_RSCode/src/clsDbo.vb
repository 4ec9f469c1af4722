Option Strict Off
Imports OleDb
Imports ADODB
Imports ADOX
Imports System.IO
Imports SqlClient

''' <summary>
''' One instance holds a single OleDb connection, plus the cmd and Dr fields that most methods
''' reuse. A call can replace a command or reader that an earlier caller is still holding.
''' ExpectedDBVersion is the number ChkUpdateDBVersion compares against, so raising it needs a
''' matching step at the end of UpdateDBVersion and matching tables in CreateDatabase.
''' </summary>
Public Class clsDbo

    ' NOTE: When Changing DBVersion, be sure to also change add Version Update code to the UpdateDBVersion subroutine.
    ' Also, Strings constants are in clsStrings  where NEW menu sets the empty database version
    Public Const ExpectedDBVersion As Integer = 25  ' When updating, be sure to change clsStrings.RS_Version when creating a new database.
    ''' <summary>
    ''' CreateDatabase stamps new databases with ExpectedDBVersion.
    ''' </summary>
    Public Const CreatedDBVersion As Integer = 25   ' Version of Database when newly created. Normally should be same as ExpectedDBVersion. Another clsStrings.RS_Version when creating a new database.

    Public DBVersion As Integer
    Public FileName As String
    '   New Ado Db Variables
    Public cnn As OleDbConnection
    Public cmd As OleDbCommand
    Public Dr As OleDbDataReader
    Public Dr2 As OleDbDataReader
    Public Adt As OleDbDataAdapter
    Public Ds As DataSet
    Public Dv As DataView
    Public DT As DataTable
    Public Drow As DataRow

    ''' <summary>
    ''' This flag picks the SQL dialect in every Sql* builder. OpenDB builds a connection string
    ''' only when it is False; for SQL Server, strCnn must already be set by the caller.
    ''' </summary>
    Public bIsDbSqlServer As Boolean
    Public strLoc As String
    Public DbName As String = ""
    Public strCnn As String = ""
    Public strSSCnn As String = ""
    Public SSServer As String = ""
    Public SSUsername As String = ""
    Public SSPassword As String = ""
    Public SSIntegratedSecurity As Boolean = True

    Public bDBOpen As Boolean = False

    Public Chp_ID As Integer
    ''' <summary>
    ''' SqlFormatDate compares this value case-sensitively on SQL Server. The lower-case default
    ''' matches no case there and falls to Convert style 1.
    ''' </summary>
    Public Display_mmddyy As String = "mm/dd/yy"
    ''' <summary>
    ''' These are .NET format patterns, where MM is the month and mm the minute, so the capitals
    ''' matter. The / is replaced by the current culture's date separator.
    ''' </summary>
    Public Sql_mmddyy As String = "MM/dd/yy"
    ''' <summary>
    ''' hh with tt gives a 12-hour time with the culture's AM/PM marker.
    ''' </summary>
    Public Sql_mmddyy_hhmm As String = "MM/dd/yy hh:mm tt"
    Public bDoImport As Boolean = False
    '-----------------------------------------------------------------------------------------------------
    '   OPEN()  Opens a Database; tests for proper connection; Does Databaase Updatesif neccessary
    '           CaBee called when a Database is first opened or to test the current connection. Be sure have a connection when called.
    '-----------------------------------------------------------------------------------------------------
    Public Function Open() As Boolean

        Dim strSql As String
        Dim IVersionResult As Integer
        Dim bRetry As Boolean = False

        ' Open Database and Update it to current version if Neccessary.
        Do
            ' The loop runs at most twice. The second pass happens only after
            ' AddUnAvailableDaysTable has been tried once.
            If Not OpenDB() Then Return False

            ' FileName keeps only the part of DbName after the last backslash or slash. A name with
            ' neither is kept whole, because InStrRev returns 0.
            FileName = Mid(DbName, Math.Max(InStrRev(DbName, "\"), InStrRev(DbName, "/")) + 1)

            ' ChkUpdateDBVersion leaves DBVersion set to the stored number. UpdateDBVersion starts
            ' from that value.
            IVersionResult = ChkUpdateDBVersion()
            If IVersionResult = 2 Then   ' NO Version or RS_Version Table So can not really process
                MessageBox.Show("Database has no 'Version' or 'RS_Version' table." & vbCrLf & vbCrLf & "Database is not a Ref Scheduler Database.", "Database is not a Ref Scheduler Database", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return False

            ElseIf IVersionResult = 1 Then    ' NEED Database Update
                ' UpdateDBVersion returns True even when it matched no step, for example when
                ' DBVersion is 0.
                If Not UpdateDBVersion() Then Return False ' Database False or ready to go

            ElseIf IVersionResult = -1 Then   '  Database Version is higher than software's Expectation so do not Process Database  
                MessageBox.Show("Database is a Higher Version than what was expected.", "Database is a newer Version than this software", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return False
            End If

            ' Test if RS_UnAvailableDays is available in the Database
            Try
                strSql = "Select * from RS_UnAvailableDays"
                ' On failure GenGetReader shows its own message and returns Nothing. The failure
                ' then surfaces here as Close on Nothing, and the Catch below handles it.
                Dr = GenGetReader(strSql)
                Dr.Close()
                Dr.Dispose()
                Exit Do

            Catch ex As Exception
                ' A second failure ends Open with False instead of looping again.
                If bRetry Then
                    MessageBox.Show(ex.Message, "UnAvailable Days Table Problem.", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                Else
                    ' The OleDb connection is closed before the ADOX change. The next pass of the
                    ' loop reopens it through OpenDB and checks the version again.
                    CloseDB()
                    AddUnAvailableDaysTable()
                    bRetry = True
                End If

            End Try
        Loop

        Return True

    End Function
    '-----------------------------------------------------------------------------------------------------
    '   ChkCurVersion   Tests the current version of the open Database to see if it needs updating
    '-----------------------------------------------------------------------------------------------------
    Public Function ChkUpdateDBVersion() As Integer

        ' Returns 0 for current version
        '        -1 for higher version but needs to be re-written for current software version
        '         1 for lower version requiring an update
        '         2 when there is no version table

        Dim strSql As String

        ' Get Database Version
        DBVersion = 0
        ' A missing RS_Version table throws here. DBVersion is then set to 1, which doubles as the
        ' flag for looking in the older Version table below.
        strSql = "Select top 1 VersionNumber from RS_Version Order by VersionNumber Desc"
        cmd = New OleDbCommand(strSql, cnn)
        Try
            Dr = cmd.ExecuteReader
        Catch ex As Exception
            ' Version Must be older because RS_Version Table is missing, Check for old Version Table
            DBVersion = 1    ' Set Version to Old Version Table
        End Try

        If DBVersion = 1 Then
            ' A Version table that is found overwrites the 1 with its stored number. A NULL number
            ' leaves it at 1, so step 2 runs.
            strSql = "Select top 1 VersionNumber from Version Order by VersionNumber Desc"
            cmd = New OleDbCommand(strSql, cnn)
            Try
                Dr = cmd.ExecuteReader
            Catch ex As Exception
                ' NO Version table. Not a Ref Scheduler Databae
                Return 2
            End Try
        End If

        ' Dr stays open after this function. CloseDB, or the next use of Dr, is what closes it.
        If Dr.Read Then
            Try
                ' A NULL VersionNumber in RS_Version leaves DBVersion at 0. The function then
                ' returns 1, but no update step matches 0.
                If Not IsDBNull(Dr("VersionNumber")) Then
                    DBVersion = CInt(Dr("VersionNumber"))
                End If

                If DBVersion = ExpectedDBVersion Then  ' Version is up to date
                    Return 0
                ElseIf DBVersion > ExpectedDBVersion Then  ' Database is a higher version than Software
                    Return -1
                Else   ' Database needs to be updated to current version
                    Return 1
                End If

            Catch ex As Exception
                Return 1  ' Database needs to be updated to current version  
            End Try
        Else
            ' An empty version table gives no row and is reported the same way as a newer version,
            ' so Open refuses the file.
            Return -1
        End If

    End Function
    '-----------------------------------------------------------------------------------------------------
    '   UpdateDBVersion Updates any and all Versions up to the current Version of database
    '       DBVersion = the current Database Version + 1
    '-----------------------------------------------------------------------------------------------------
    Public Function UpdateDBVersion() As Boolean
        ' Note: Versions 1-4 old refscheduler versions. Version 5 added RS_ prefix
        Dim strSql As String
        ' Each step tests DBVersion and then sets it to the next number, so one call falls through
        ' every later block in turn. For example, a version 20 database runs steps 21, 22, 23, 24
        ' and 25 in that order. Blocks must stay in ascending order, and each must set DBVersion
        ' before the next If is tested.
        Try
            ' GenNonQuerySql shows its own message and returns normally when a statement fails, so
            ' a failed statement does not stop the chain. Only exceptions raised outside it, such
            ' as a conversion in the league step, reach the Catch at the end.
            If DBVersion = 1 Then

                ' Version 2 Updates  
                ' A. Create new "Version" Table 
                ' B. Update "Refs" with New Fields for Internet
                '       1. Add new field: "Internet Display Privilege" int
                '       2. Add new field: "InternetPassword"  varchar (25)
                DBVersion = 2
                strSql = "CREATE TABLE Version ( VersionNumber int);"
                GenNonQuerySql(strSql) ' New Version Table

                ' Add Version Number to Version Table
                strSql = "Insert into Version (VersionNumber) values (" & DBVersion.ToString & ")"
                GenNonQuerySql(strSql) ' Set version number

                ' Update Refs
                strSql = "Alter Table Refs Add InternetDisplayPrivilege int Null Default 1"
                GenNonQuerySql(strSql) ' Display Privilege on the Internet

                ' Add         
                strSql = "Alter Table Refs Add InternetPassword varchar(25) Null "
                GenNonQuerySql(strSql)  ' Ref's Password for Internet Admission

            End If

            If DBVersion = 2 Then

                ' Version 3 Updates  
                DBVersion = 3
                ' The version row is written first in each step, before its schema changes. A step
                ' whose later statements fail still leaves the new number behind, and the next
                ' Open will not run that step again.
                strSql = "Update Version Set VersionNumber=" & DBVersion.ToString
                GenNonQuerySql(strSql) ' new version number

                ' Add Image Content field to Refs Table      
                strSql = "Alter Table Refs Add Image_Content OLEObject Null "
                GenNonQuerySql(strSql)  ' image content

                ' Add Image_Size int Field to Refs Table 
                strSql = "Alter Table Refs Add Image_Size int Null "
                GenNonQuerySql(strSql)  ' Image size

            End If

            If DBVersion = 3 Then
                ' Version 4 Updates  
                DBVersion = 4
                strSql = "Update Version Set VersionNumber=" & DBVersion.ToString
                GenNonQuerySql(strSql) ' new version number

                ' Add "TimeAvailable" to Refs Table        
                strSql = "Alter Table Refs Add TimeAvailable varchar(15) Null "
                GenNonQuerySql(strSql)  ' "Time this Ref Prefers to be Available"

                ' Add "Loc4,Loc4Directions" varchar(50), memo to SchClubs Table        
                strSql = "Alter Table SchClubs Add Loc4 varchar(50) Null "
                GenNonQuerySql(strSql)  ' SchClub Location 4

                ' Add "Loc4,Loc4Directions" varchar(50), memo to SchClubs Table        
                strSql = "Alter Table SchClubs Add Loc4Directions Memo Null "
                GenNonQuerySql(strSql)  ' SchClub Location 4 Directions

                ' Add "Notified, Confirmed and Paid" t/f to RefGame Table        
                strSql = "Alter Table RefGame Add Notified Text(1) Null Default 'N'"
                GenNonQuerySql(strSql)  ' Refs Notifed for Game

                strSql = "Alter Table RefGame Add Confirmed Text(1) Null Default 'N'"
                GenNonQuerySql(strSql)  ' Ref Confirmed for Game

                strSql = "Alter Table RefGame Add Paid Text(1) Null Default 'N'"
                GenNonQuerySql(strSql)  ' Ref Paid for Game
            End If

            If DBVersion = 4 Then
                ' Version 5 Updates  
                DBVersion = 5
                strSql = "Update Version Set VersionNumber=" & DBVersion.ToString
                GenNonQuerySql(strSql) ' new version number

                ' Add Reminder Sent to RefGame Table        
                strSql = "Alter Table RefGame Add ReminderSent Text(1) Null Default 'N'"
                GenNonQuerySql(strSql)  ' Refs Notifed for Game
            End If

            If DBVersion = 5 Then
                ' Version 6 Updates  
                ' a. Add table RS_Chapters with 2 fields: Chp_ID and Chapter_Code 
                ' b. Add first chapter record to RS_Chapters (Chp_ID = 1)
                ' c. Rename all table by adding 'RS_' prefix to current table name
                ' d. Add new Field "Chp_ID" of type int not Null and Default of 1 to all tables:
                ' e. Update Refs with Ref.Chpt = 1 for all records
                DBVersion = 6
                ' This still writes to the old Version table, which is renamed to RS_Version
                ' further down in this step.
                strSql = "Update Version Set VersionNumber=" & DBVersion.ToString
                GenNonQuerySql(strSql) ' new version number

                ' Create Chapters Table
                strSql = "CREATE TABLE RS_Chapters( Chp_ID AUTOINCREMENT PRIMARY KEY,Chapter_Code varchar(12) Null)"
                GenNonQuerySql(strSql)

                ' Add Chapter 1 as default
                strSql = "Insert into RS_Chapters (Chapter_Code) values ('1')"
                GenNonQuerySql(strSql)

                ' Set  Current Chapter to Chapter 1
                Chp_ID = 1

                ' Add Chp_ID to all Tables
                AddChp_ID("Refs")
                ' Chp_ID is added while the tables still have their old names. RenameTables,
                ' called below, is what gives them the RS_ prefix.
                AddChp_ID("SchClubs")
                AddChp_ID("Teams")
                AddChp_ID("Games")
                AddChp_ID("RefGame")
                AddChp_ID("Preferences")
                AddChp_ID("UnAvailableDays")

                ' RenameTables works through its own ADODB connection on the Jet file, so the
                ' OleDb connection is closed first and reopened afterwards. The statement after
                ' OpenDB already has to use the RS_ names.
                CloseDB()
                RenameTables()
                OpenDB()

                ' Add Last Login Date to Refs
                strSql = "Alter Table RS_Refs Add LastLoginDate DateTime Null "
                GenNonQuerySql(strSql)  ' Date Ref last logged in on Internet.

            End If

            ' From this step on the version table is addressed as RS_Version, because RenameTables
            ' in step 6 renamed Version. Steps 2 to 6 must keep using the old name.
            If DBVersion = 6 Then
                ' VERSION 7 UPDATES
                ' A. Modify table "RS_SchClubs"  to have only 4 fields: SchClub_ID, SchClub, Chpt and Email
                '       1. move and consolidate locations fields (and location directions) to GameSite field of new table "RS_Sites"
                '       2. alter table to remove the following fields: "AD_Firstname, AD_Lastname, AD_Phone, 
                '                                                  AD_CellPhone, Loc1-Loc4, Loc1Directions-Loc4Directions
                '                                                  Phone, SchoolType, StreetAddr, City, State, Zip, LastLoginDate
                '                                                  InternetPassword
                ' B.  Create New Table RS_Sites To Preserve changes to Locations and Location Directions
                '       1. Generate New Primary Key: SiteID
                '       2. Add fields: SchClub_ID, GameSite, GameSiteAddress, Chapter
                ' C. Add SiteID to RS_Games and fill with appropriate values from new RS_Sites table
                '       1. Create field SiteID int
                '       2. Move Data
                '       3. Remove YS_Games.Location Field.
                ' D. Rennname SchoolType field to SchClubType 

                DBVersion = 7
                strSql = "Update RS_Version Set VersionNumber=" & DBVersion.ToString
                GenNonQuerySql(strSql) ' new version number

                ' Create Sites Table
                strSql = "CREATE TABLE RS_Sites( Site_ID AUTOINCREMENT PRIMARY KEY,SchClub_ID int null, GameSite varchar(50) Null, GameSiteAddress varchar(200) Null, Chp_ID int not Null Default 1)"
                GenNonQuerySql(strSql)

                ' Add Site_ID to Games Table. Program will update link it up 
                strSql = "Alter Table RS_Games Add Site_ID int"
                ' Site_ID must exist before MoveLocationsToSites runs, because that routine fills
                ' it in from the new RS_Sites rows.
                GenNonQuerySql(strSql)

                ' MoveLocationsToSites reports failure only through its return value, and this
                ' call does not test it.
                MoveLocationsToSites()

                RenameSchoolType()
            End If

            If DBVersion = 7 Then
                ' VERSION 8 UPDATES
                ' A. Add Announcements table
                '       1. AnnId    PK    1       Autoincrement
                '       2. RefAuthor_ID 2   Int     Fk RefId
                '       3. Ann_Date 3   Date
                '       4. Message  4   Text 1024
                '       5. Ann_Hide 5   t/f default f
                '       6. Chapter  6    Int  default 1

                DBVersion = 8
                strSql = "Update RS_Version Set VersionNumber=" & DBVersion.ToString
                GenNonQuerySql(strSql) ' new version number
                If IsDBSqlServer() Then
                    strSql = "CREATE TABLE RS_Announcements(Ann_ID [int] IDENTITY(1,1) NOT NULL,RefAuthor_ID [int] NOT NULL,Ann_Date [DateTime] NULL,Message [nvarchar](max) Null, Ann_Hide [char] Null, Chp_ID [int] NOT NULL) ON [PRIMARY]"
                Else
                    strSql = "CREATE TABLE RS_Announcements(Ann_ID AUTOINCREMENT PRIMARY KEY,RefAuthor_ID int NOT NULL,Ann_Date DateTime NULL,Message Memo Null, Ann_Hide varchar(1) Null, Chp_ID int NOT NULL default 1) "
                End If
                GenNonQuerySql(strSql)
            End If

            If DBVersion = 8 Then
                ' VERSION 9 UPDATES
                ' A. Add InternetPassword (varchar (25)) to SchClubs and Teams Table. Used for Internet Login

                DBVersion = 9
                strSql = "Update RS_Version Set VersionNumber=" & DBVersion.ToString
                GenNonQuerySql(strSql) ' new version number

                ' Add Internet Password to SchClubs
                strSql = "Alter Table RS_SchClubs Add InternetPassword varchar (25) Null "
                GenNonQuerySql(strSql)

                ' Add Internet Password to Teams
                strSql = "Alter Table RS_Teams Add InternetPassword varchar (25) Null "
                GenNonQuerySql(strSql)
            End If

            If DBVersion = 9 Then
                ' VERSION 10 UPDATES
                ' A. Save Last Login Date for Team and SchClub emails

                DBVersion = 10
                strSql = "Update RS_Version Set VersionNumber=" & DBVersion.ToString
                GenNonQuerySql(strSql) ' new version number

                ' Add Last Login Date to Teams
                strSql = "Alter Table RS_Teams Add LastLoginDate DateTime Null "
                GenNonQuerySql(strSql)

                ' Add Last Login Date to SchClubs
                strSql = "Alter Table RS_SchClubs Add LastLoginDate DateTime Null "
                GenNonQuerySql(strSql)
            End If

            If DBVersion = 10 Then
                ' VERSION 11 UPDATES
                ' A. Add Length to the Comment Field

                DBVersion = 11
                strSql = "Update RS_Version Set VersionNumber=" & DBVersion.ToString
                GenNonQuerySql(strSql) ' new version number

                ' Lengthen the Games Comments field
                strSql = "Alter Table RS_Games Alter Column Comments varchar(255) Null "
                GenNonQuerySql(strSql)
            End If

            If DBVersion = 11 Then
                'Version 12 Updates  
                '       Add the following 4 new FIELDS to the UnAvailableDays Table:
                '           1.      PartialDay  int Null
                '           2.      StartTime DateTime Null
                '           3.      EndTime DateTime Null
                '       Update Fields for all exisiting records.
                '           4.      PartialDay  0
                DBVersion = 12
                strSql = "Update RS_Version Set VersionNumber=" & DBVersion.ToString
                GenNonQuerySql(strSql)
                strSql = "Alter Table RS_UnAvailableDays Add PartialDay int Null Default 0 "
                GenNonQuerySql(strSql)
                strSql = "Alter Table RS_UnAvailableDays Add StartTime DateTime Null "
                GenNonQuerySql(strSql)
                strSql = "Alter Table RS_UnAvailableDays Add EndTime DateTime Null "
                GenNonQuerySql(strSql)
                ' Existing rows are set to 0 explicitly rather than relying on the column default.
                strSql = "Update RS_UnAvailableDays Set PartialDay=0 "
                GenNonQuerySql(strSql)
            End If

            If DBVersion = 12 Then
                'Version 13 Updates  
                '   1. Add DID Fields to All Chp_ID tables
                '       a. Add DID field all tables
                '       b. Set Tables' DID= ID
                '       c. add ## fields to Chp_ID table to hold MAX current DID values
                '       d. copy current max DOD value to appropriate ## column in Chp_ID table

                DBVersion = 13
                strSql = "Update RS_Version Set VersionNumber=" & DBVersion.ToString
                GenNonQuerySql(strSql)

                ' Add DID Field to all tables
                strSql = "Alter Table RS_Refs Add DID int Null Default 0 "
                GenNonQuerySql(strSql)
                strSql = "Alter Table RS_SchClubs Add DID int Null Default 0 "
                GenNonQuerySql(strSql)
                strSql = "Alter Table RS_Teams Add DID int Null Default 0 "
                GenNonQuerySql(strSql)
                strSql = "Alter Table RS_Sites Add DID int Null Default 0 "
                GenNonQuerySql(strSql)
                strSql = "Alter Table RS_Games Add DID int Null Default 0 "
                GenNonQuerySql(strSql)
                strSql = "Alter Table RS_Announcements Add DID int Null Default 0 "
                GenNonQuerySql(strSql)

                'Add DID Max Fields to Chps Table
                strSql = "Alter Table RS_Chapters Add RefDID int Null Default 0 "
                GenNonQuerySql(strSql)
                strSql = "Alter Table RS_Chapters Add SchClubDID int Null Default 0 "
                GenNonQuerySql(strSql)
                strSql = "Alter Table RS_Chapters Add TeamDID int Null Default 0 "
                GenNonQuerySql(strSql)
                strSql = "Alter Table RS_Chapters Add SiteDID int Null Default 0 "
                GenNonQuerySql(strSql)
                strSql = "Alter Table RS_Chapters Add GameDID int Null Default 0 "
                GenNonQuerySql(strSql)
                strSql = "Alter Table RS_Chapters Add AnnDID int Null Default 0 "
                GenNonQuerySql(strSql)

                'Update DID Fields in all tables with current ID
                strSql = "UPDATE RS_Refs Set DID = Ref_ID"
                ' DID starts as a copy of each row's own primary key. SetMaxDIDs then stores each
                ' chapter's largest DID in RS_Chapters. For example, a chapter whose referees have
                ' Ref_ID 3, 7 and 40 gets RefDID 40.
                GenNonQuerySql(strSql)
                strSql = "UPDATE RS_SchClubs Set DID = SchClub_ID"
                GenNonQuerySql(strSql)
                strSql = "UPDATE RS_Teams Set DID = Team_ID"
                GenNonQuerySql(strSql)
                strSql = "UPDATE RS_Sites Set DID = Site_ID"
                GenNonQuerySql(strSql)
                strSql = "UPDATE RS_Games Set DID = Game_ID"
                GenNonQuerySql(strSql)
                strSql = "UPDATE RS_Announcements Set DID = Ann_ID"
                GenNonQuerySql(strSql)

                ' Set Max DID Fields in Chapters Table
                SetMaxDIDs()
            End If

            If DBVersion = 13 Then
                'Version 14 Updates  
                '   1.   Rename SchoolType Field of RS_SchClubs Table to SchClubType
                '   2.   Add Nickname to RS_Teams Table After TeamType Field
                '   3.   Copy Old TeamType Values to Nickname 
                '   4.   Rename TeamName Field to TeamType

                DBVersion = 14
                ' Closing and reopening also closes the reader and command left in Dr and cmd by
                ' earlier steps, because CloseDB closes them.
                CloseDB()
                OpenDB()

                strSql = "Update RS_Version Set VersionNumber=" & DBVersion.ToString
                GenNonQuerySql(strSql)

                ' Add NickName Field to Teams table
                strSql = "Alter Table RS_Teams Add NickName varchar (50) Null Default '' "
                GenNonQuerySql(strSql)

                ' Set all nicknames to "" in case sql versions does not autmatically default to ""
                strSql = "Update RS_Teams Set NickName='' Where " & SqlIsNull("NickName")
                ' Rows that already exist get an explicit empty string here rather than relying on
                ' the column default.
                GenNonQuerySql(strSql)

                ' RENAME Teamsnames to Team Type 
                If bIsDbSqlServer Then
                    ' SQL Server renames the column with sp_rename. Access has no such statement,
                    ' so RenameTeamName does it through ADOX on a separate Jet connection.
                    strSql = "EXEC sp_RENAME 'RS_Teams.TeamName' , 'TeamType', 'COLUMN'"
                    GenNonQuerySql(strSql)

                Else
                    ' REnames TeamName in Teams, Games, games and Preferences Table
                    RenameTeamName()
                End If

            End If

            If DBVersion = 14 Then
                ' Version 15 Updates  
                '      1.  Add new field: "Birthdate" DateTime 
                '      2.  Add new field: "AltEmail"  varchar (100) 
                '      3.  Add PlayerDID int  Null
                '      4.  Add RS_Players table
                '          Field Name   Type   Length Null  Default Notes
                '           ID          int                   PK
                '           Chp_ID      int     
                '           DID         int                   Default 0 
                '           Firstname   varchar 50  Yes     ''
                '           Lastname    varchar 50  Yes     ''
                '           StreetAddr  varhar  50  Yes     ''
                '           City        varhar  50  Yes     ''
                '           State       varhar  50  Yes     ''
                '           Zip         varhar  50  Yes     ''
                '           Team_ID     int         Yes     Null
                '           SchClub_ID  int         Yes     Null
                '           HomePhone   varchar 15  Yes     ''
                '           WorkPhone   varchar 15  Yes     ''
                '           CellPhone   varchar 15  Yes     ''
                '           StartDate   datetime    Yes     Null
                '           BirthDate   datetime    Yes     Null
                '           LastLoginDate datetime  Yes     Null
                '           ActiveFlag  varchar 1   Yes     'A'
                '           PlyrPosition varchar 25 Yes     ''
                '           Class       varchar 25  Yes     ''
                '           Email       varchar 100 Yes     ''
                '           Image_ Content  OleObj Yes     Null
                '           Image_Size  int         Yes     Null 
                '           InternetPassword varchar 25 Yes     Null

                DBVersion = 15
                strSql = "Update RS_Version Set VersionNumber=" & DBVersion.ToString
                GenNonQuerySql(strSql) ' new version number

                strSql = "Alter Table RS_Refs Add BirthDate DateTime Null "
                GenNonQuerySql(strSql)  ' Ref's DOB

                strSql = "Alter Table RS_Refs Add AltEmail varchar (100) Null "
                GenNonQuerySql(strSql)  '  "Alt Ref's Email Address

                strSql = "Alter Table RS_Chapters Add PlayerDID int Null Default 0 "
                GenNonQuerySql(strSql)

                If IsDBSqlServer() Then
                    strSql = "CREATE TABLE [dbo].RS_Players(Player_ID [int] IDENTITY(1,1) NOT NULL,Chp_ID [int] NOT NULL, DID [int] Null Default 0, Team_ID [int] NULL,SchClub_ID [int] NULL,Firstname [nvarchar](50) NULL,Lastname [nvarchar](50) Null, StreetAddr [nvarchar](50) Null, City [nvarchar](50) Null, State [nvarchar](50) Null, Zip [nvarchar](50) Null, HomePhone [nvarchar](15) Null, WorkPhone [nvarchar](15) Null, CellPhone [nvarchar](15) Null, StartDate [DateTime] Null, BirthDate [DateTime] Null, LastLoginDate [DateTime] Null, ActiveFlag [nvarchar](1) Null, PlyrPosition [nvarchar](50) Null, Class [nvarchar](25) Null, Email [nvarchar](100) Null, Image_Content [Image] Null, Image_Size [int] Null, InternetPassword [nvarchar](25) Null ) ON [PRIMARY]"
                    GenNonQuerySql(strSql)
                    strSql = "CREATE NONCLUSTERED INDEX [NI_Chp_ID] ON [dbo].[RS_Players]([Chp_ID] Asc)"
                    GenNonQuerySql(strSql)

                Else
                    strSql = "CREATE TABLE RS_Players(Player_ID AUTOINCREMENT PRIMARY KEY,Chp_ID int NOT NULL, DID int Null Default 0, Team_ID int NULL,SchClub_ID int NULL,Firstname varchar (50) NULL,Lastname varchar (50) Null, StreetAddr varchar (50) Null, City varchar (50) Null, State varchar (50) Null, Zip varchar (50) Null, HomePhone varchar (15) Null, WorkPhone varchar (15) Null, CellPhone varchar (15) Null, StartDate DateTime Null, BirthDate DateTime Null, LastLoginDate DateTime Null, ActiveFlag varchar (1) Null, PlyrPosition varchar (50) Null, Class varchar (25) Null, Email varchar (100) Null, Image_Content OLEOBJECT Null, Image_Size int Null, InternetPassword varchar (25) Null ) "
                    GenNonQuerySql(strSql)
                End If


            End If

            If DBVersion = 15 Then
                ' Version 16 Updates  
                '      1.  Att Blocks Table
                '       Blocks Table 
                '       Field Name   Type   Length Null  Default Notes
                '           Ref_DID     int                   PK
                '           Chp_ID      int     
                '           Block_DID   int                   
                '           Block_Subject int                 
                '           Block_Type  int  
                '           Block_Order int 

                DBVersion = 16
                strSql = "Update RS_Version Set VersionNumber=" & DBVersion.ToString
                GenNonQuerySql(strSql) ' new version number

                If IsDBSqlServer() Then
                    strSql = "CREATE TABLE [dbo].RS_Blocks(Ref_DID [int] NOT NULL,Chp_ID [int] NOT NULL, Block_DID [int] NULL,Block_Subject [int] NULL,Block_Type [int] NULL,Block_Order [int] NULL) ON [PRIMARY]"
                    GenNonQuerySql(strSql)
                    strSql = "CREATE NONCLUSTERED INDEX [NI_Chp_ID] ON [dbo].[RS_Blocks]([Chp_ID] Asc)"
                    GenNonQuerySql(strSql)

                Else
                    strSql = "CREATE TABLE RS_Blocks(Ref_DID int NOT NULL,Chp_ID int NOT NULL, Block_DID int NULL,Block_Subject int NULL,Block_Type int NULL,Block_Order int NULL) "
                    GenNonQuerySql(strSql)
                End If

            End If


            If DBVersion = 16 Then
                ' Version 17 Updates  
                ' Add UserType to Blocks Table  -- Ref = R, Player = P

                DBVersion = 17
                strSql = "Update RS_Version Set VersionNumber=" & DBVersion.ToString
                GenNonQuerySql(strSql) ' new version number

                If IsDBSqlServer() Then
                    strSql = "Alter Table RS_Blocks Add UserType [nvarchar](1) Null Default 'R'"
                Else
                    strSql = "Alter Table RS_Blocks Add UserType varchar (1) Null "
                End If
                GenNonQuerySql(strSql)

                ' Access adds UserType with no default, so this update gives every existing row
                ' 'R' on both engines.
                strSql = "Update RS_Blocks Set UserType='R'"
                GenNonQuerySql(strSql)
            End If


            If DBVersion = 17 Then
                ' Version 18 Updates  
                '      1.  Add Leagues Table So Teams can be divided into Leagues
                '       a. Add RS_Leagues table
                '           Field Name   Type   Length Null  Default Notes
                '           league_ID      PK     
                '           DID         int                   
                '           League Ref1Fee     varchar 50  Yes     ''
                '           Ref2Fee    varchar 50  Yes     ''
                '           Chp_ID      int not Null default 1
                '       b. Add LeagueDID to Chapters Table
                '       c. Populate Leagues Table from distinct Team chp_ID and TeamType entries. (League fields can be edited later)
                '       d. Update Chapters Tables LeagueDIDs

                DBVersion = 18
                strSql = "Update RS_Version Set VersionNumber=" & DBVersion.ToString
                GenNonQuerySql(strSql) ' new version number

                strSql = "Alter Table RS_Chapters Add LeagueDID int Null Default 0 "
                GenNonQuerySql(strSql)

                If IsDBSqlServer() Then
                    strSql = "CREATE TABLE [dbo].RS_Leagues(League_ID [int] IDENTITY(1,1) NOT NULL,DID [int] Null Default 0, League [nvarchar](50) NULL,Ref1Fee [float] Null, Ref2Fee [float] Null, Chp_ID [int] NOT NULL ) ON [PRIMARY]"
                    GenNonQuerySql(strSql)
                    strSql = "CREATE NONCLUSTERED INDEX [NI_Chp_ID] ON [dbo].[RS_Leagues]([Chp_ID] Asc)"
                    GenNonQuerySql(strSql)

                Else
                    strSql = "CREATE TABLE RS_Leagues( League_ID AUTOINCREMENT PRIMARY KEY,DID int Null Default 0, League varchar(50) Null, Ref1Fee Double Null, Ref2Fee Double Null, Chp_ID int not Null Default 1)"
                    GenNonQuerySql(strSql)
                End If

                '      d. Add Leagues to the Leagues Table abd update Chapters Table
                Dim LTbl As DataTable
                Dim LRow As DataRow
                Dim IChp As Integer
                Dim ILeaDID As Integer = 0
                Dim ILeaChp As Integer = 0
                Dim strLea As String
                Dim dR1Fee As Double
                Dim dR2Fee As Double

                ' Leagues are numbered per chapter, in the order of this query. For example, the
                ' rows (1,'Boys'), (1,'Girls') and (2,'Boys') give chapter 1 leagues with DID 1
                ' and 2 and chapter 2 a league with DID 1. RS_Chapters then holds LeagueDID 2 and
                ' 1.
                strSql = "Select Distinct T.Chp_ID, TeamType from RS_Teams T Order by T.ChP_ID, TeamType "
                LTbl = GetTab(strSql, "Leagues")

                For Each LRow In LTbl.Rows
                    IChp = CInt(LRow("Chp_ID").ToString)
                    strLea = LRow("TeamType").ToString
                    dR1Fee = 0.0
                    dR2Fee = 0.0

                    ' A new chapter first writes the finished count for the chapter before it. On
                    ' the first row ILeaChp is still 0, so that update is aimed at Chp_ID=0.
                    If IChp <> ILeaChp Then
                        GenNonQuerySql("Update RS_Chapters Set LeagueDID=" & ILeaDID.ToString & " where Chp_ID=" & ILeaChp.ToString)
                        ILeaDID = 0
                        ILeaChp = IChp
                    End If

                    ILeaDID += 1
                    AddLeague(ILeaDID, IChp, strLea, dR1Fee, dR2Fee)
                Next

                ' The last chapter's count is written after the loop. When RS_Teams is empty,
                ' ILeaDID stays 0 and nothing is written.
                If ILeaDID > 0 Then GenNonQuerySql("Update RS_Chapters Set LeagueDID=" & ILeaDID.ToString & " where Chp_ID=" & IChp.ToString)

                ' Upadate Leagues Table RefFees with the Default Refee and HRFees for this chapter
                strSql = "Select Distinct T.Chp_ID, TeamType, P1.Valu as HRFee, P2.Valu as RefFee from ((RS_Teams T left join RS_Preferences P1 on P1.Chp_ID=T.Chp_ID) left join RS_Preferences P2 on P2.Chp_ID=T.Chp_ID) Where P1.KeyName='DefHRFee' and P2.KeyName='DefRefFee' Order by T.ChP_ID, TeamType "
                ' The WHERE clause filters on P1 and P2, so a chapter missing either DefHRFee or
                ' DefRefFee drops out of the result and its leagues keep fees of 0.
                LTbl = GetTab(strSql, "Leagues")

                For Each LRow In LTbl.Rows
                    IChp = CInt(LRow("Chp_ID").ToString)
                    strLea = LRow("TeamType").ToString
                    ' CDbl throws on a null or non-numeric Valu. The outer Catch turns that into a
                    ' failed update and a False result.
                    dR1Fee = CDbl(LRow("HRFee"))
                    dR2Fee = CDbl(LRow("RefFee"))

                    UpdateLeague(IChp, strLea, dR1Fee, dR2Fee)
                Next

            End If

            If DBVersion = 18 Then
                ' Version 19 Updates  
                '      1.  Add Distance/Time Table So Refs can be Matched to a Game based on how far and How
                '      long they are willing to travel.
                '       a. Add RS_RefGame table fields:
                '           Field Name      Type           Length Null  Default Notes
                '           Distance_Text   nvarchar (50)                varchar(50)
                '           Distance_Meters int 
                '           Time_Text       nvarchar (50)                varchar(50)
                '           Time_Seconds    int 

                DBVersion = 19
                strSql = "Update RS_Version Set VersionNumber=" & DBVersion.ToString
                GenNonQuerySql(strSql)

                strSql = "Alter Table RS_RefGame Add Distance_Text varchar (50) Null Default '' "
                GenNonQuerySql(strSql)

                strSql = "Alter Table RS_RefGame Add Distance_Meters int Null Default 0 "
                GenNonQuerySql(strSql)

                strSql = "Alter Table RS_RefGame Add Time_Text varchar (50) Null Default ''  "
                GenNonQuerySql(strSql)

                strSql = "Alter Table RS_RefGame Add Time_Seconds int Null Default 0 "
                GenNonQuerySql(strSql)
            End If

            If DBVersion = 19 Then
                ' Version 20 Updates  
                '      1.  Add Distance/Time Table 
                '       a. Add RS_RefGame table 
                '           Field Name   Type  Length Null  Default Notes
                '           DT_ID                   PK    autoinc
                '           Ref_ID       int not null
                '           Site_ID      int not null       
                '           SchClub_ID   int not null 
                '           Distance_Text        RS_Refgame
                '           Distance_Meters      RS_refgame
                '           Time_Text            RS_Refgame
                '           Time_Seconds         RS_refgame
                '           Chp_ID       int not null default 1

                DBVersion = 20
                strSql = "Update RS_Version Set VersionNumber=" & DBVersion.ToString
                GenNonQuerySql(strSql)

                If bIsDbSqlServer Then
                    strSql = "CREATE TABLE [dbo].RS_DistTime(DT_ID [int] IDENTITY(1,1) NOT NULL, Ref_ID [int] NOT NULL, Site_ID [int] NOT NULL, SchClub_ID [int] NOT NULL, Distance_Text [nvarchar] (50) Null Default '', Distance_Meters int Null Default 0, Time_Text [nvarchar] (50) Null Default '', Time_Seconds int Null Default 0, Chp_ID [int] NOT NULL ) ON [PRIMARY]"
                Else
                    strSql = "CREATE TABLE RS_DistTime( DT_ID AUTOINCREMENT PRIMARY KEY,Ref_ID int Not NULL,Site_ID int Not NULL,SchClub_ID int Not NULL,Distance_Text varchar(50) Null, Distance_Meters int Null , Time_Text varchar(50) Null, Time_Seconds int Null, Chp_ID int not Null Default 1)"
                End If
                GenNonQuerySql(strSql)

            End If

            If DBVersion = 20 Then
                ' Version 21 Updates  
                '      1.  Add Pay to RS_RefGame so that the pay doesn't change depending on the league and SchClub.
                '       a. Add RS_RefGame table fields:
                '           Field Name   Type Null  Default Notes
                '           Pay          double  

                DBVersion = 21
                strSql = "Update RS_Version Set VersionNumber=" & DBVersion.ToString
                GenNonQuerySql(strSql)
                If IsDBSqlServer() Then
                    strSql = "Alter Table RS_RefGame Add Pay [float] Null  "
                Else
                    strSql = "Alter Table RS_RefGame Add Pay double Null  "
                End If
                GenNonQuerySql(strSql)

                If IsDBSqlServer() Then
                    ' Sqliif output ends with a space on SQL Server, which keeps "End" apart from
                    ' "From" in this string. The left join leaves Pay null for a RefGame row with
                    ' no matching game.
                    strSql = "Update A Set A.Pay= " & Sqliif("A.Pos=1", "G.HRFee", "G.RefFee") & "From RS_RefGame A left Join RS_Games G On A.Game_ID=G.Game_ID "
                Else
                    ' Access takes the join inside UPDATE itself, while SQL Server needs the
                    ' UPDATE alias FROM form above. Both give Pay the HRFee when Pos is 1 and the
                    ' RefFee otherwise.
                    strSql = "Update RS_RefGame A left join RS_Games G on A.Game_ID=G.Game_ID Set A.Pay=" & Sqliif("A.Pos=1", "G.HRFee", "G.RefFee")
                End If
                GenNonQuerySql(strSql)

            End If

            If DBVersion = 21 Then
                ' Version 22 Updates  
                '      1.  Add Multiday or Repeating Events to Refs Availability. 
                '       a. Add RS_UnAvailableDays table fields:
                '           Field Name           Type  Appropriate Info 
                '           MultiDay             int  0 = Single Day, 1 = Multiday aka repeating event, > MultiDay = occurence number
                '           UADayEnd             Date of Multiday End Date

                DBVersion = 22
                strSql = "Update RS_Version Set VersionNumber=" & DBVersion.ToString
                GenNonQuerySql(strSql)

                strSql = "Alter Table RS_UnAvailableDays Add MultiDay int Null Default 0 "
                GenNonQuerySql(strSql)

                strSql = "Alter Table RS_UnAvailableDays Add UADayEnd DateTime Null "
                GenNonQuerySql(strSql)

                ' Rows that already exist are set to 0, the single-day value, on both engines.
                strSql = "Update RS_UnAvailableDays Set MultiDay=0 "
                GenNonQuerySql(strSql)
            End If


            If DBVersion = 22 Then
                ' Version 23 Updates  
                '      1.  Add GameType to the Games Table
                '       a. Add RS_Games table fields:
                '           Field Name          Type   
                '           GameType            varchar (50)
                DBVersion = 23
                strSql = "Update RS_Version Set VersionNumber=" & DBVersion.ToString
                GenNonQuerySql(strSql)

                strSql = "Alter Table RS_Games Add GameType varchar (50) Null Default '' "
                GenNonQuerySql(strSql)

            End If

            If DBVersion = 23 Then
                ' Version 24 Updates  
                '      1.  Add Video Table to the Database
                '       a. Add RS_Videoes table fields:
                '           Field Name          Type    Length
                '           Vid_ID              int     AutoInc
                '           Rating              Varchar 20
                '           Title               varchar 100
                '           Url                 varchar 250
                '           Vid_Date            Date
                '           Description         Varchar 250
                '           Vid_Url             varchar 20

                DBVersion = 24
                strSql = "Update RS_Version Set VersionNumber=" & DBVersion.ToString
                GenNonQuerySql(strSql)

                If IsDBSqlServer() Then
                    strSql = "CREATE TABLE [dbo].RS_Videos(Vid_ID [int] IDENTITY(1,1) NOT NULL,DID [int] Not Null Default 0, Rating varchar(20) Null, Title varchar(100) Null,Url varchar(250) Null,Vid_Date [DateTime] NULL,Description varchar(250) Null, Vid_Url varchar(20) Null, Chp_ID [int] NOT NULL) ON [PRIMARY]"
                Else
                    ' The Access table defaults Chp_ID to 0. The SQL Server table has no default,
                    ' so each insert must supply it.
                    strSql = "CREATE TABLE RS_Videos( VID_ID AUTOINCREMENT PRIMARY KEY,DID int Not NULL Default 0,Rating varchar(20) Null, Title varchar(100) Null,Url varchar(250) Null,Vid_Date DateTime Null, Description varchar(250) Null, Vid_Url varchar(20) Null, Chp_ID int not Null Default 0)"
                End If
                GenNonQuerySql(strSql)

                strSql = "Alter Table RS_Chapters Add VidDID int Null Default 0 "
                GenNonQuerySql(strSql)
            End If


            If DBVersion = 24 Then
                ' Version 25 Updates  
                '      1.  Add RS PP APP Support Fields to the refs Table
                '       a. Add RS_Refstable fields:
                '           Field Name          Type    Length
                '           RefGuid             Varchar 36
                '           bPPAcnt             varchar 1
                DBVersion = 25
                strSql = "Update RS_Version Set VersionNumber=" & DBVersion.ToString
                GenNonQuerySql(strSql)
                ' These defaults apply to the SQL text on both engines. CreateDatabase gives
                ' RefGuid and bPPAcnt the same defaults only on SQL Server.
                strSql = "Alter Table RS_Refs Add RefGuid varchar(36) Null Default '' "
                GenNonQuerySql(strSql)
                strSql = "Alter Table RS_Refs Add bPPAcnt varchar(1) Null Default 'N' "
                GenNonQuerySql(strSql)
            End If

        Catch ex As Exception
            ' Reaching this point returns False, so Open stops and leaves the database at whatever
            ' DBVersion the last step wrote.
            MessageBox.Show("Database Update problems: " & ex.Message, "Update Unsuccessful", MessageBoxButtons.OK, MessageBoxIcon.Information)

            Return False
        End Try

        Return True

    End Function
    '-----------------------------------------------------------------------------------------------------
    Public Sub AddLeague(IDid As Integer, IChpID As Integer, League As String, Ref1Fee As Double, Ref2Fee As Double)
        Dim strSql As String
        Try
            ' Fees are written with two decimals, for example 25 as 25.00. Quotes in the league
            ' name are doubled.
            strSql = "Insert into RS_Leagues (DID,Chp_ID,League,Ref1Fee,Ref2Fee) values (" & IDid.ToString & "," & IChpID.ToString & ",'" & Replace(League, "'", "''") & "'," & SqlMoney(Ref1Fee) & "," & SqlMoney(Ref2Fee) & ")"
            GenNonQuerySql(strSql)

        Catch ex As Exception
            MessageBox.Show("AddLeague problem: " & ex.Message, "Add League Unsuccessful", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub
    Public Sub UpdateLeague(IChpID As Integer, League As String, Ref1Fee As Double, Ref2Fee As Double)
        Dim strSql As String
        Try
            ' Every league row with this chapter and name is updated, so duplicate names within a
            ' chapter all get the same fees.
            strSql = "Update RS_Leagues Set Ref1Fee=" & SqlMoney(Ref1Fee) & ", Ref2Fee=" & SqlMoney(Ref2Fee) & " where Chp_ID=" & IChpID.ToString & " and League='" & Replace(League, "'", "''") & "'"
            GenNonQuerySql(strSql)

        Catch ex As Exception
            MessageBox.Show("Update League problem: " & ex.Message, "Update League Unsuccessful")
        End Try
    End Sub

    '-----------------------------------------------------------------------------------------------------
    Public Sub SetMaxDIDs()
        Dim strSql As String
        Dim IChpID As Integer
        Dim DTChp As DataTable

        ' Each chapter's counters are set from its own rows only. DID values are not unique across
        ' chapters.
        DTChp = GetTab("Select Chp_ID from RS_Chapters", "Chp_IDs")

        For Each DR0 As DataRow In DTChp.Rows
            IChpID = CInt(DR0(0))

            ' GetMaxDID returns "0" for a chapter with no rows, so such a chapter's counter is
            ' reset to 0.
            strSql = "UPDATE RS_Chapters Set RefDID = " & GetMaxDID("RS_Refs", IChpID) & " Where RS_Chapters.Chp_ID=" & IChpID.ToString
            GenNonQuerySql(strSql)
            strSql = "UPDATE RS_Chapters Set SchClubDID = " & GetMaxDID("RS_SchClubs", IChpID) & " Where RS_Chapters.Chp_ID=" & IChpID.ToString
            GenNonQuerySql(strSql)
            strSql = "UPDATE RS_Chapters Set TeamDID = " & GetMaxDID("RS_Teams", IChpID) & " Where RS_Chapters.Chp_ID=" & IChpID.ToString
            GenNonQuerySql(strSql)
            strSql = "UPDATE RS_Chapters Set SiteDID = " & GetMaxDID("RS_Sites", IChpID) & " Where RS_Chapters.Chp_ID=" & IChpID.ToString
            GenNonQuerySql(strSql)
            strSql = "UPDATE RS_Chapters Set GameDID = " & GetMaxDID("RS_Games", IChpID) & " Where RS_Chapters.Chp_ID=" & IChpID.ToString
            GenNonQuerySql(strSql)
            strSql = "UPDATE RS_Chapters Set AnnDID = " & GetMaxDID("RS_Announcements", IChpID) & " Where RS_Chapters.Chp_ID=" & IChpID.ToString
            GenNonQuerySql(strSql)
            ' The Players and Leagues tables exist only from versions 15 and 18. When this runs
            ' inside step 13, DBVersion is 13, so only the first six counters are set.
            If DBVersion >= 15 Then
                strSql = "UPDATE RS_Chapters Set PlayerDID = " & GetMaxDID("RS_Players", IChpID) & " Where RS_Chapters.Chp_ID=" & IChpID.ToString
                GenNonQuerySql(strSql)
            End If
            If DBVersion >= 18 Then
                strSql = "UPDATE RS_Chapters Set LeagueDID = " & GetMaxDID("RS_Leagues", IChpID) & " Where RS_Chapters.Chp_ID=" & IChpID.ToString
                GenNonQuerySql(strSql)
            End If
        Next

    End Sub

    Public Function GetMaxDID(ByRef strTbl As String, ByRef IChpID As Integer) As String
        Dim IDid As Integer = 0

        ' strTbl is inserted into the SQL text as it is, so it must be a table name.
        Dim dr1 As OleDbDataReader = GenGetReader("Select Max(DID) as MaxDID from " & strTbl & " where Chp_ID=" & IChpID.ToString)
        ' An empty table or a NULL maximum both give "0". The result is a string so that it can be
        ' concatenated straight into SQL.
        If dr1.HasRows Then
            dr1.Read()
            If Not IsDBNull(dr1.Item(0)) Then
                IDid = CInt(dr1(0))
            End If
        End If

        dr1.Close()
        dr1.Dispose()
        Return IDid.ToString
    End Function

    Public Function MoveLocationsToSites() As Boolean
        '    Move Locations to new Sites Table
        '       1. Get Each Sch Club Location, Location Directions (2 ID), and the location name of the each record where location is not null
        '                   SQL: Select SchClub_ID, Loc1, Loc1Directions, Loc2, Loc2Directions, Loc3, Loc3Directions, Loc4, Loc4Directions from RS_SchClubs 
        '       2. Create is a new Record for each location with is not null in new Sites table
        '       3. Move RS_Games tables Locations to appropriate Sites_ID
        '       4. Drop all the location fields and the locations directions fields from the SchClubs Table

        Dim DTSi As DataTable
        Dim DTGa As DataTable
        Dim SRow As DataRow
        Dim SchClubID As Integer
        Dim IChpID As Integer
        Dim CaseNum As Integer
        Dim IGameID As Integer
        Dim ISiteID As Integer
        Dim strLoc As String
        Dim strDir As String
        Dim sLocation As String
        Dim strSql As String

        Try
            ' 1. Move Locations to new Sites
            ' Get Each School's location, location direction, chp_id, and school_id only of those with a location name

            DTSi = GetTab("Select * from RS_SchClubs", "SchClubs")

            ' create a new record for each location not null.  
            For Each SRow In DTSi.Rows
                SchClubID = CInt(SRow("SchClub_ID"))
                ' Loc1 to Loc4 and their Directions columns are read by built names, so they must
                ' still exist at this point. They are dropped only after every club has been
                ' copied.
                For CaseNum = 1 To 4

                    strLoc = CStr(IIf(IsDBNull(SRow("Loc" & CaseNum.ToString)), "", SRow("Loc" & CaseNum.ToString)))
                    strDir = CStr(IIf(IsDBNull(SRow("Loc" & CaseNum.ToString & "Directions")), "", SRow("Loc" & CaseNum.ToString & "Directions")))
                    IChpID = CInt(SRow("Chp_ID"))

                    ' Insert locations with a site name defined
                    If strLoc.Length > 0 Then
                        ' Add Sites Location
                        strSql = "Insert into RS_Sites (SchClub_ID, Chp_ID, GameSite, GameSiteAddress) Values (" & SchClubID.ToString & ", " & IChpID.ToString & ",'" & Replace(strLoc, "'", "''") & "','" & Replace(strDir, "'", "''") & "')"
                        ' Quotes are doubled in both texts so that names such as O'Neil survive
                        ' the literal. Empty or NULL location slots are skipped.
                        GenNonQuerySql(strSql)

                    End If
                Next
            Next

            ' Drop Fields from SchClubs Table
            strSql = "Alter Table RS_SchClubs Drop Column Loc1,Loc1Directions,Loc2,Loc2Directions,Loc3,Loc3Directions,Loc4,Loc4Directions "
            ' The Games link below joins RS_Sites only, so dropping these columns first does not
            ' affect it. G.Location, however, must stay until that link is done.
            GenNonQuerySql(strSql)


            ' Move Site_ID to the Games Table
            ' Get Each Game that was link to a Sch Location on they are linked to a Site. Program will update Games and Create  record for each when it come upon each link
            ' for each game that has a location connected to a school, Create a new record with Game_ID, Sch_Name 

            DTGa = GetTab("Select G.Game_ID, Si.Site_ID, Si.GameSite, G.Location from (((RS_Games G Inner Join RS_Teams T on G.Home_ID=T.Team_ID) Inner Join RS_SchClubs S on T.SchClub_ID=S.SchClub_ID) Inner Join RS_Sites Si on S.SchClub_ID=Si.SchClub_ID) Where G.Location=Si.GameSite ", "Games")

            ' Games are matched only to sites of their home team's school club whose GameSite
            ' equals the old Location text. Games with no such site keep a NULL Site_ID.
            For Each SRow In DTGa.Rows
                IGameID = CInt(SRow("Game_ID"))
                ISiteID = CInt(SRow("Site_ID"))

                sLocation = ""
                strDir = ""

                If Not (IsDBNull(SRow("GameSite"))) Then sLocation = CStr(SRow("GameSite"))
                If Not (IsDBNull(SRow("Location"))) Then strDir = CStr(SRow("Location"))

                ' Link the game to its site
                If sLocation.Length > 0 And sLocation = strDir Then
                    ' A club with two sites of the same name gives a game two matching rows. The
                    ' row processed last decides its Site_ID.
                    strSql = "Update RS_Games Set Site_ID=" & ISiteID.ToString & " Where Game_ID=" & IGameID.ToString
                    GenNonQuerySql(strSql)
                End If
            Next


            ' Drop Games Table Location not Needed
            strSql = "Alter Table RS_Games Drop Column Location "
            GenNonQuerySql(strSql)

            Return True

        Catch ex As Exception
            ' Exceptions are swallowed here. The caller learns of a failure only from the False
            ' result.
            Return False
        End Try

    End Function

    '-----------------------------------------------------------------------------------------------------
    Public Function AddChp_ID(strTable As String) As Boolean
        Dim strSql As String
        ' strTable is placed in the SQL as it is, so it must be a table name.
        strSql = "Alter Table " & strTable & " Add Chp_ID int not Null Default 1 "
        GenNonQuerySql(strSql)

        ' Every existing row is set to chapter 1 explicitly rather than relying on the column
        ' default.
        strSql = "Update " & strTable & " Set Chp_ID=1 "
        GenNonQuerySql(strSql)

        Return True

    End Function
    '-----------------------------------------------------------------------------------------------------
    Public Sub AddVersionChaptersTables()
        '   CreateVersionChaps  
        '       1.  Creates the new Verion Table
        '       2. Add Version value to new Version Table
        '       3. Creates the new Chaptesr Table
        '       4. Add 1 record to new Chapters Table
        '
        ' This is called whenever a new Database is created.
        Dim strSql As String
        OpenDB()

        'Create Version Table
        strSql = "CREATE TABLE RS_Version( VersionNumber int)"
        GenNonQuerySql(strSql)

        ' Add Version Number to Version Table
        strSql = "Insert into RS_Version (VersionNumber) values (" & ExpectedDBVersion.ToString & ")"
        ' The Access path stamps the new file with ExpectedDBVersion too, so the ADOX tables built
        ' in CreateDatabase must already match the schema of the newest update step.
        GenNonQuerySql(strSql)

        ' Create Chapters Table Add Chapter 1 as default
        strSql = "CREATE TABLE RS_Chapters( Chp_ID AUTOINCREMENT PRIMARY KEY,Chapter_Code varchar(12) Null,RefDID int Null Default 0, SchClubDID int Null Default 0, LeagueDID int Null Default 0, TeamDID int Null Default 0, SiteDID int Null Default 0, GameDID int Null Default 0, PlayerDID int Null Default 0, AnnDID int Null Default 0, VidDID int Null Default 0)"
        ' The chapter counters start at 0, and chapter 1 is inserted as the only chapter.
        GenNonQuerySql(strSql)

        strSql = "Insert into RS_Chapters (Chapter_Code) values ('1')"
        GenNonQuerySql(strSql)

        ' The connection opened above is closed again, so the caller must reopen it.
        CloseDB()

    End Sub

    ''' <summary>
    ''' Only an Access file can be handled here, because the connection string is always Jet. The
    ''' table is created only when ADOX cannot find one named RS_UnAvailableDays, the table Open
    ''' probes for; an existing one is left untouched.
    ''' </summary>
    Public Sub AddUnAvailableDaysTable()
        ' Version 12 Updates  
        ' Adds Revised UnAvailableDays
        ' Program does it own because using adoCatalog.create deleted Preference Info for some reason on a rare occasion
        Dim adoCat As New ADOX.Catalog
        Dim adoTbl As ADOX.Table
        Dim cnADO As New ADODB.Connection

        ' Open a connection to the database
        strCnn = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & DbName
        cnADO.ConnectionString = strCnn
        cnADO.Open("")

        adoCat.ActiveConnection = cnADO

        Try
            ' A failed lookup is the only trigger for creating the table, so the lookup must throw
            ' when the table is missing.
            adoTbl = adoCat.Tables("RS_UnAvailableDays")

        Catch ex As Exception
            ' - Create the UnAvailableDays table.
            adoTbl = New ADOX.Table

            adoTbl.Name = "RS_UnAvailableDays"
            adoTbl.Columns.Append("Ref_ID", ADOX.DataTypeEnum.adInteger)
            adoTbl.Columns.Append("Chp_ID", ADOX.DataTypeEnum.adInteger)
            adoTbl.Columns.Append("UnAvailableDay", ADOX.DataTypeEnum.adDate)
            adoTbl.Columns.Append("UADayEnd", ADOX.DataTypeEnum.adDate)
            adoTbl.Columns.Append("MultiDay", ADOX.DataTypeEnum.adInteger)
            adoTbl.Columns.Append("PartialDay", ADOX.DataTypeEnum.adInteger)
            adoTbl.Columns.Append("StartTime", ADOX.DataTypeEnum.adDate)
            adoTbl.Columns.Append("EndTime", ADOX.DataTypeEnum.adDate)
            adoCat.Tables.Append(adoTbl)

        End Try

        ' close the database and clean up objects
        cnADO.Close()
        adoCat = Nothing
        cnADO = Nothing

    End Sub

    ''' <summary>
    ''' The tables are renamed in list order. A failure stops the loop, leaving later tables under
    ''' their old names, and strTbl then names the table that failed.
    ''' </summary>
    Public Sub RenameTables()
        ' Renames all the Tables
        Dim adoCat As New ADOX.Catalog
        Dim cnADO As New ADODB.Connection
        Dim strTbl As String = ""
        Dim strTables() As String = {"Refs", "SchClubs", "Teams", "Games", "RefGame", "Preferences", "UnAvailableDays", "Version"}

        ' Open a connection to the database
        strCnn = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & DbName
        cnADO.ConnectionString = strCnn
        cnADO.Open("")

        adoCat.ActiveConnection = cnADO

        ' RENAME eacvh table to RS_ vrsion of eacy table name
        Try
            ' Version is renamed too, which is why step 7 and later steps use RS_Version.
            For Each strTbl In strTables
                adoCat.Tables(strTbl).Name = "RS_" & strTbl
            Next

        Catch ex As Exception
            MessageBox.Show("Problem renaming table '" & strTbl & "': " & ex.Message)
        End Try

        ' close the database and clean up objects
        cnADO.Close()
        adoCat = Nothing
        cnADO = Nothing

    End Sub

    ''' <summary>
    ''' Jet SQL is not used for this rename; it goes through ADOX on a Jet connection, so it applies
    ''' to Access files only.
    ''' </summary>
    Public Sub RenameSchoolType()
        ' RENAME SchoolType to SchClubType in the RS_SchClubs table
        Dim adoCat As New ADOX.Catalog
        Dim cnADO As New ADODB.Connection

        ' Open a connection to the database
        strCnn = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & DbName
        cnADO.ConnectionString = strCnn
        cnADO.Open("")

        adoCat.ActiveConnection = cnADO

        ' RENAME SchoolType to SchClubType in the School Clubs table
        Try
            adoCat.Tables("RS_SchClubs").Columns("SchoolType").Name = "SchClubType"

        Catch ex As Exception
            MessageBox.Show("Problem renaming Column 'SchoolType': " & ex.Message)
        End Try

        ' close the database and clean up objects
        cnADO.Close()
        adoCat = Nothing
        cnADO = Nothing

    End Sub

    ''' <summary>
    ''' Used for Access only. Step 14 renames the column with sp_rename on SQL Server.
    ''' </summary>
    Public Sub RenameTeamName()
        ' RENAME TeamName to TeamType in the RS_Teams table
        Dim adoCat As New ADOX.Catalog
        Dim cnADO As New ADODB.Connection

        ' Open a connection to the database
        strCnn = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & DbName
        cnADO.ConnectionString = strCnn
        cnADO.Open("")

        adoCat.ActiveConnection = cnADO

        ' RENAME TeamName to TeamType in the Teams table
        Try
            adoCat.Tables("RS_Teams").Columns("TeamName").Name = "TeamType"

        Catch ex As Exception
            MessageBox.Show("Problem renaming Column 'TeamName': " & ex.Message)
        End Try

        ' close the database and clean up objects
        cnADO.Close()
        adoCat = Nothing
        cnADO = Nothing

    End Sub
    '-----------------------------------------------------------------------------------------------------
    '   PrefFnxs Database Procedures
    '       GetCatFlds      -   Gets the desired 
    '       PutCatFlds      -   Puts the Fields in select category into the database
    '-----------------------------------------------------------------------------------------------------

    ' Used to get a list of fields in a category
    Public Function GetCatFlds(EECat As String, ByRef Flds() As String, Chp_ID As Integer) As Boolean

        ' Flds is rebuilt from scratch. With no matching rows it still holds one element, Nothing,
        ' so a caller sees length 1 for both zero and one values.
        Dim NFlds As Integer = 0
        Dim strSql As String

        ' Get the list of field associated with this EE Code Value
        strSql = "Select Valu From RS_Preferences where KeyName='" & Replace(EECat, "'", "''") & "' and Chp_ID=" & Chp_ID.ToString
        ' Quotes in the category name are doubled before it goes into the literal.
        cmd = New OleDbCommand(strSql, cnn)
        Try
            Dr = cmd.ExecuteReader
        Catch ex As Exception
            MessageBox.Show("Unable to read Preferences Table in Database." & vbCrLf & "Table may be in Edit mode, or" & vbCrLf & "Database may not be a Ref Scheduler Database.", "Database Preferences Table.", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try

        ' Read the list of values of this category into the values list
        NFlds = 0
        ReDim Flds(0)
        Do While Dr.Read
            NFlds += 1
            ReDim Preserve Flds(NFlds - 1)
            ' CStr throws on a NULL Valu. No ORDER BY is given, so values come back in the order
            ' the database returns them.
            Flds(NFlds - 1) = CStr(Dr.Item("Valu"))

        Loop
        Dr.Close()

        Return True

    End Function

    '-----------------------------------------------------------------------------------------------------
    ' Used to store a list of fields in a category back in the Database
    Public Function PutCatFlds(EECat As String, ByRef Flds() As String, Chp_ID As Integer) As Boolean
        Dim i As Integer
        Dim strSql As String

        ' Delete the old values of this category before writing the new ones
        strSql = "Delete from RS_Preferences where KeyName='" & Replace(EECat, "'", "''") & "' and Chp_ID=" & Chp_ID.ToString
        ' All of the category's rows for the chapter are deleted before the new list is written. A
        ' failure partway through the inserts leaves only the rows written before it.
        cmd = New OleDbCommand(strSql, cnn)
        cmd.CommandText = strSql
        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show("Error deleting Preferences Columns for " & EECat & " ." & vbCrLf & ex.Message, "Error deleting Preferences.", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return True
        End Try
        ' Writes Flds(0) up to the last element, one row each.
        For i = 1 To Flds.GetUpperBound(0) + 1
            strSql = "Insert into RS_Preferences (KeyName,Valu,Chp_ID) values ('" & Replace(EECat, "'", "''") & "','" & Replace(Flds(i - 1), "'", "''") & "'," & Chp_ID.ToString & ")"
            cmd = New OleDbCommand(strSql, cnn)
            Try
                cmd.ExecuteNonQuery()
            Catch ex As Exception
                MessageBox.Show("Unable to write to Preferences Table in Database." & vbCrLf & "Table may be in Edit mode, or" & vbCrLf & "Database may not be a Ref Scheduler Database.", "Database Preferences Table.", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End Try
        Next
        Dr.Close()
        Return True

    End Function
    '-----------------------------------------------------------------------------------------------------
    ' Used to Read the Database for a particular word
    Public Function ReadDb(ByVal KeyName As String, ByVal Deflt As String) As String

        Dim sTemp As String = ""
        Dim strSql As String
        ' Read the value stored for this key in the current chapter
        strSql = "Select Valu From RS_Preferences where KeyName='" & Replace(KeyName, "'", "''") & "' and Chp_ID=" & Chp_ID.ToString
        cmd = New OleDbCommand(strSql, cnn)
        Try
            Dr = cmd.ExecuteReader
        Catch ex As Exception
            MessageBox.Show("Unable to read Preferences Table in Database." & vbCrLf & "Table may be in Edit mode, or" & vbCrLf & "Database may not be a Ref Scheduler Database.", "Database Preferences Table.", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        ' Deflt is returned only when no row exists. A row with a NULL Valu returns an empty
        ' string, and with several rows for one key the first one read wins.
        If Dr.Read Then
            If Not IsDBNull(Dr.Item("Valu")) Then
                sTemp = CStr(Dr.Item("Valu"))
            End If
        Else
            sTemp = Deflt
        End If
        Dr.Close()
        Return sTemp

    End Function
    '-----------------------------------------------------------------------------------------------------
    ' Used to write Database Word
    Public Function WriteDb(ByVal KeyName As String, ByVal Valu As String) As Boolean

        Dim strSql As String
        strSql = "Update RS_Preferences Set Valu='" & Replace(Valu, "'", "''") & "' Where KeyName='" & Replace(KeyName, "'", "''") & "' and Chp_ID=" & Chp_ID.ToString
        cmd = New OleDbCommand(strSql, cnn)
        cmd.CommandText = strSql
        ' The update runs first, and an insert follows only when no row matched. With duplicate
        ' keys, every matching row gets the new value. Only the insert is wrapped, so an exception
        ' from the update reaches the caller.
        If cmd.ExecuteNonQuery() = 0 Then
            strSql = "Insert into RS_Preferences (Chp_ID,KeyName,Valu) values (" & Chp_ID.ToString & ",'" & Replace(KeyName, "'", "''") & "','" & Replace(Valu, "'", "''") & "')"
            cmd = New OleDbCommand(strSql, cnn)
            cmd.CommandText = strSql
            Try
                cmd.ExecuteNonQuery()

            Catch ex As Exception
                MessageBox.Show("Unable to Update Preferences Table in Database." & vbCrLf & "Table may be in Edit mode, or" & vbCrLf & "Database may not be a Ref Scheduler Database." & ex.Message, "Database Preferences Table.", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End Try

        End If
        Return True

    End Function
    '-----------------------------------------------------------------------------------------------------
    '   OpenDB()  Opens a Database; tests for proper connection; Does Databaase Updatesif neccessary
    '           CaBee called when a Database is first opened or to test the current connection.
    '-----------------------------------------------------------------------------------------------------
    Public Function OpenDB() As Boolean
        'New ADO Opening
        Cursor.Current = Cursors.WaitCursor

        ' Define Connection String for an Access Database. Sql Server connection string is set by the caller.
        If Not bIsDbSqlServer Then
            ' An Access connection always uses the Jet 4.0 provider on DbName, and SSServer is
            ' cleared to mark the database as Access.
            SSServer = ""
            strCnn = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & DbName
        End If

        ' Create A New Connection
        cnn = New OleDbConnection
        ' A new connection replaces cnn without closing the old one, so callers pair each OpenDB
        ' with CloseDB.
        cnn.ConnectionString = strCnn

        ' New ADO Open
        Try
            cnn.Open()
            bDBOpen = True

        Catch ex As Exception
            Cursor.Current = Cursors.Default
            MessageBox.Show("Problem Opening Database: " & ex.Message, "Problem Opening Database", MessageBoxButtons.OK, MessageBoxIcon.Error)
            bDBOpen = False

        End Try

        Cursor.Current = Cursors.Default

        ' bDBOpen mirrors the result. On failure the user has already seen a message.
        Return bDBOpen

    End Function
    '-----------------------------------------------------------------------------------------------------
    Public Sub CloseDB()
        ' Close connection
        If Dr IsNot Nothing Then
            ' The shared reader, command and connection are closed but not set to Nothing, so
            ' later code can still reach the closed objects.
            Dr.Close()
            Dr.Dispose()
        End If
        If cmd IsNot Nothing Then
            cmd.Dispose()
        End If
        If cnn IsNot Nothing Then
            cnn.Close()
            cnn.Dispose()
        End If
        bDBOpen = False
    End Sub
    '-----------------------------------------------------------------------------------------------------
    Public Function GenNonQuerySql(ByVal Sql As String) As Integer
        ' Perform Sql command
        cmd = New OleDbCommand(Sql, cnn)
        ' Rows affected is returned. A statement that reports no count, such as DDL, returns -1.
        ' On error the function shows a message and returns 0, so a failure looks the same as an
        ' update that matched no rows, and nothing is thrown to the caller.
        cmd.CommandText = Sql
        Try
            ' Most returns the rows affected, but sometimes sql returns nothing. In this case, cmd returns -1.
            GenNonQuerySql = cmd.ExecuteNonQuery
            cmd.Dispose()

        Catch ex As Exception
            MessageBox.Show("Error in sql command: " & ex.Message, "Sql Error.", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Function
    '-----------------------------------------------------------------------------------------------------
    Public Function GenGetReader(ByVal Sql As String) As OleDb.OleDbDataReader
        ' Perform Sql command
        Dim dRdr As OleDbDataReader = Nothing
        ' Returns Nothing after showing a message when the query fails, so callers must check the
        ' result before reading it.
        cmd = New OleDbCommand(Sql, cnn)
        Try
            dRdr = cmd.ExecuteReader
            cmd.Dispose()

        Catch ex As Exception
            MessageBox.Show("Error in sql command: " & ex.Message)

        End Try
        Return dRdr

    End Function
    '-----------------------------------------------------------------------------------------------------
    Public Function GetDS(ByVal strQry As String, ByVal setName As String) As DataSet

        ' Perform Sql command
        Dim adap As New OleDbDataAdapter(strQry, cnn)
        ' No error handling here: a failed query throws to the caller.
        Dim dSet As New DataSet
        adap.Fill(dSet, setName)
        Return dSet
    End Function
    '-----------------------------------------------------------------------------------------------------
    Public Function GetTab(ByVal strQry As String, ByVal setName As String) As DataTable

        ' Returns Nothing after showing a message when the query fails. The table stays usable
        ' after the DataSet is disposed.
        GetTab = Nothing
        Try

            ' Perform Sql command

            Dim adap As New OleDbDataAdapter(strQry, cnn)
            Dim dSet As New DataSet
            adap.Fill(dSet, setName)
            If dSet.Tables.Count > 0 Then
                GetTab = dSet.Tables(0)
            End If
            dSet.Dispose()
            adap.Dispose()

        Catch ex As Exception
            MessageBox.Show("Error in sql command: " & ex.Message)

        End Try
        Return GetTab

    End Function
    '-----------------------------------------------------------------------------------------------------
    Public Function GetSingleValueOrFirst(ByVal Sql As String, ByRef strVal As String, Optional ByRef IVal As Integer = 0) As Boolean
        ' Perform Sql command
        GetSingleValueOrFirst = False
        Try
            Dr = GenGetReader(Sql)
            If Dr.HasRows Then
                GetSingleValueOrFirst = True
                Dr.Read()
                strVal = Dr.Item(0).ToString
                ' True means at least one row was found. strVal holds the first column of the
                ' first row, and NULL becomes an empty string. IVal changes only for numeric text,
                ' and CInt rounds to even, so "2.5" gives 2.
                If IsNumeric(strVal) Then IVal = CInt(strVal)
            End If
            Dr.Close()
            Dr.Dispose()


        Catch ex As Exception
            MessageBox.Show("Error in sql command: " & ex.Message)

        End Try

    End Function
    Public Sub AddParameter()
    End Sub

    Public Function GetImageFromDatabase(ITable As Integer, Item_ID As Integer) As Image
        Dim image As Image = Nothing
        Dim imageData() As Byte = Nothing

        Dim memStream As New System.IO.MemoryStream

        Dim drImg As OleDb.OleDbDataReader
        Dim strSql As String

        If Item_ID > 0 Then
            ' ITable 1 reads RS_Refs, and any other value reads RS_Players. An Item_ID of 0 or
            ' below returns Nothing without touching the database.
            If ITable = 1 Then
                strSql = "Select Image_Content from RS_Refs where Ref_ID =" & Item_ID.ToString
            Else
                strSql = "Select Image_Content from RS_Players where Player_ID =" & Item_ID.ToString
            End If
            cmd = New OleDb.OleDbCommand(strSql, cnn)
            cmd.CommandType = CommandType.Text

            drImg = GenGetReader(strSql)
            drImg.Read()
            If drImg.Item("Image_Content") IsNot System.DBNull.Value Then
                imageData = CType(drImg("Image_Content"), Byte())
                If imageData.Length > 0 Then
                    Dim ms As New MemoryStream(imageData.Length)
                    ms.Write(imageData, 0, imageData.Length)
                    ' Image.FromStream needs its stream kept alive for the image's lifetime.
                    ' Copying into a new Bitmap frees the result from the MemoryStream.
                    image = New Bitmap(Drawing.Image.FromStream(ms))

                End If
            End If
            drImg.Close()
            drImg.Dispose()
            cmd.Dispose()
        End If

        Return image

    End Function


    ''' <summary>
    ''' Returns the raw stored bytes. It returns Nothing for an ID of 0 or below or for a NULL
    ''' column, and an empty array for empty content.
    ''' </summary>
    Public Function GetImageFromDatabaseIntoBytes_Image(Ref_ID As Integer) As Byte()
        Dim imageData() As Byte = Nothing

        Dim memStream As New System.IO.MemoryStream
        Dim image As Image = Nothing

        Dim drImg As OleDb.OleDbDataReader
        Dim strSql As String

        If Ref_ID > 0 Then
            strSql = "Select Image_Content from RS_Refs where Ref_ID =" & Ref_ID.ToString
            cmd = New OleDb.OleDbCommand(strSql, cnn)
            cmd.CommandType = CommandType.Text

            drImg = GenGetReader(strSql)
            drImg.Read()
            If drImg.Item("Image_Content") IsNot System.DBNull.Value Then
                imageData = CType(drImg("Image_Content"), Byte())
                If imageData.Length > 0 Then
                    Dim ms As New MemoryStream(imageData.Length)
                    ms.Write(imageData, 0, imageData.Length)
                    ' The decoded image is not returned. Decoding throws on stored bytes that are
                    ' not an image, so such a row makes this function throw instead of returning
                    ' its bytes.
                    image = New Bitmap(Drawing.Image.FromStream(ms))

                End If
            End If
            drImg.Close()
            drImg.Dispose()
            cmd.Dispose()
        End If

        Return imageData

    End Function


    '-----------------------------------------------------------------------------------------------------
    'Database Issues and Features
    '-----------------------------------------------------------------------------------------------------

    '-----------------------------------------------------------------------------------------------------
    Public Function IsDBSqlServer() As Boolean
        Return bIsDbSqlServer
    End Function


    ''' <summary>
    ''' IFormat 1 and 2 give a date and 3 a time. Any other value returns an empty string. On SQL
    ''' Server the date style follows Display_mmddyy, not IFormat.
    ''' </summary>
    Public Function SqlFormatDate(fld As String, IFormat As Integer) As String
        'Month and Day Displays with or without a leading zero
        ' DAY OF THE WEEK DOES NOT SEEM TO WORK 4/18/2011
        SqlFormatDate = ""
        Select Case IFormat
            Case 1, 2
                ' Create a cross platform way of setting date (1) to low date format (mm/dd/yy) and (2) high date format (mm/dd/yyyy)  
                '    Handling differences between different versions of MySql, SqlServer and Access Sql
                ' Month and Day Displays with or without a leading zero
                If IsDBSqlServer() Then
                    Select Case Display_mmddyy  ' This uses the syntax for conversion in SqlServer
                        Case "MM/dd/yy"
                            ' Convert styles 1, 101, 11, 111, 3 and 103 give mm/dd/yy, mm/dd/yyyy,
                            ' yy/mm/dd, yyyy/mm/dd, dd/mm/yy and dd/mm/yyyy.
                            SqlFormatDate = "Convert(varchar, " & fld & ", 1)"
                        Case "MM/dd/yyyy"
                            SqlFormatDate = "Convert(varchar, " & fld & ", 101)"
                        Case "yy/MM/dd"
                            SqlFormatDate = "Convert(varchar, " & fld & ", 11)"
                        Case "yyyy/MM/dd"
                            SqlFormatDate = "Convert(varchar, " & fld & ", 111)"
                        Case "dd/MM/yy"
                            SqlFormatDate = "Convert(varchar, " & fld & ", 3)"
                        Case "dd/MM/yyyy"
                            SqlFormatDate = "Convert(varchar, " & fld & ", 103)"
                        Case Else
                            SqlFormatDate = "Convert(varchar, " & fld & ", 1)"
                    End Select

                Else
                    ' Mysql uses the Format Syntax from VBA
                    ' This format works on MsAccess
                    SqlFormatDate = "Format$(" & fld & ",'" & Display_mmddyy & "')"
                End If

            Case 3
                ' Time format
                If IsDBSqlServer() Then
                    ' The two engines differ in this format. SQL Server style 108 gives a 24-hour
                    ' time with seconds, such as 14:05:00, while the Access format gives 02:05 pm.
                    SqlFormatDate = "convert(varchar, " & fld & ", 108)"
                Else
                    SqlFormatDate = "Format$(" & fld & ",'hh:mm am/pm')"
                End If
        End Select
    End Function

    Public Function SqlInt2String(fld As String) As String
        SqlInt2String = ""
        If IsDBSqlServer() Then
            ' varchar(11) fits the longest int, -2147483648, which is 11 characters.
            SqlInt2String = "RTrim(Cast(" & fld & " as varchar(11)))"
        Else
            SqlInt2String = "RTrim(CStr(" & fld & "))"
        End If
    End Function

    Public Function SqlFormatDbl(fld As String, IFormat As Integer) As String

        SqlFormatDbl = ""
        Select Case IFormat
            Case 1
                If IsDBSqlServer() Then
                    ' decimal(10,2) rounds to two places, so 12345.678 becomes 12345.68.
                    ' varchar(12) leaves room for the sign and point.
                    SqlFormatDbl = "cast(convert (decimal(10,2), " & fld & ") as varchar(12))"
                Else
                    ' # drops a leading zero in Access, so 0.5 formats as .50 here, where SQL
                    ' Server gives 0.50. The count of # signs does not cap the digits.
                    SqlFormatDbl = "Format$(" & fld & ",'####.00')"
                End If
            Case Else
                If IsDBSqlServer() Then
                    SqlFormatDbl = "cast(convert (decimal(10,2), " & fld & ") as varchar(12))"
                Else
                    SqlFormatDbl = "Format$(" & fld & ",'######.00')"
                End If
        End Select
    End Function


    Public Function SqlCurrency(fld As String, bPayAsCurrency As Boolean) As String

        ' Return String for a Currency Field
        Dim SCurrency As String = ""

        If IsDBSqlServer() Then

            ' Use SqlServer 2016 type Format
            If bPayAsCurrency Then
                ' Both SQL Server formats follow the server's culture. N2 adds group separators,
                ' so 1234.5 becomes 1,234.50.
                SCurrency = "Format( " & fld & ",'C') "
            Else
                SCurrency = "Format( " & fld & ",'N2') "
            End If

        Else
            ' Format for Access and MySql 
            If bPayAsCurrency Then
                SCurrency = "Format(" & fld & ",'Currency')"
            Else
                SCurrency = "Format(" & fld & ",'Standard')"
            End If
        End If

        Return SCurrency

    End Function

    ''' <summary>A money value as an SQL literal: two decimals and no group separators, e.g. 1500
    ''' as 1500.00.</summary>
    Public Function SqlMoney(ByVal Amount As Double) As String
        Return Amount.ToString("0.00", System.Globalization.CultureInfo.InvariantCulture)
    End Function

    Public Function SqlDate(ByVal dte As Date) As String
        ' The year has two digits. The literal is quoted for SQL Server and wrapped in # for
        ' Access.
        Dim SDte As String = Format(dte, Sql_mmddyy)

        If IsDBSqlServer() Then
            SqlDate = "'" & SDte & "'"
        Else
            SqlDate = "#" & SDte & "#"
        End If

    End Function

    ''' <summary>
    ''' The parts are joined with +, which gives NULL on both engines when any part is NULL. That
    ''' case then shows as 'None'. For example, NickName NULL gives 'None', while NickName '' gives
    ''' "Central;Boys;". The two counts are read but never changed.
    ''' </summary>
    Public Function SqlTeamName(S As String, ByRef T As String, ByRef NSchClubsUsed As Integer, ByRef NLeaguesUsed As Integer) As String

        ' If Import then we need schclub and team name
        ' Only use tables and fiels that are in the Result
        ' Use Schclub name and/or Team in very situation unwhen importing
        ' do not display name when they are listed in the born each record.
        If Not bDoImport Then
            ' With one club and one league in use, only the nickname is shown, or the team type
            ' when the nickname is empty.
            If NSchClubsUsed = 1 And NLeaguesUsed = 1 Then
                SqlTeamName = Sqliif("Len(" & T & ".NickName)>0", T & ".NickName", T & ".TeamType ")

            ElseIf NSchClubsUsed = 1 Then
                SqlTeamName = T & ".TeamType+';'+" & T & ".NickName"

            ElseIf NLeaguesUsed = 1 Then
                SqlTeamName = S & ".SchClubName+';'+" & T & ".NickName"

            Else
                SqlTeamName = S & ".SchClubName+';'+" & T & ".TeamType+';'+" & T & ".NickName"

            End If

        Else
            SqlTeamName = S & ".SchClubName+';'+" & T & ".TeamType+';'+" & T & ".NickName"

        End If

        SqlTeamName = SqlNvl(SqlTeamName, "'None'")
    End Function

    ''' <summary>
    ''' A game's site name: Site_ID 0 means the home team's site and shows 'HomeTeamSite', any
    ''' other game the GameSite of its RS_Sites row. The query joins RS_Games as G and RS_Sites
    ''' as Si, as the game lists do.
    ''' </summary>
    Public Function SqlGameSiteName() As String
        SqlGameSiteName = Sqliif("G.Site_ID=0", "'HomeTeamSite'", "Si.GameSite")
    End Function

    Public Function SqlDateTime(ByVal dte As Date) As String
        Dim SDte As String = Format(dte, Sql_mmddyy_hhmm)

        If IsDBSqlServer() Then
            SqlDateTime = "'" & SDte & "'"
        Else
            SqlDateTime = "#" & SDte & "#"
        End If

    End Function

    Public Function SqlCDate(Str As String) As String
        ' Not recognized as CDate and DateTime in mySQL

        If IsDBSqlServer() Then
            SqlCDate = "Convert(Datetime," & Str & ")"
        Else
            SqlCDate = "CDate(" & Str & ")"
        End If
    End Function

    ''' <summary>
    ''' The result ends with a space so that it can be joined directly to following SQL text.
    ''' </summary>
    Public Function Sqliif(ByVal strbExp As String, ByVal strTrue As String, ByVal strFalse As String) As String
        If IsDBSqlServer() Then
            Sqliif = "Case When " & strbExp & " Then " & strTrue & " Else " & strFalse & " End "
        Else
            Sqliif = "iif(" & strbExp & ", " & strTrue & ", " & strFalse & ") "
        End If
    End Function

    ''' <summary>
    ''' The first argument appears twice in the Access form, so it should be a plain column or an
    ''' expression without side effects.
    ''' </summary>
    Public Function SqlNvl(fld As String, NewValue As String) As String
        If IsDBSqlServer() Then
            SqlNvl = "ISNULL(" & fld & "," & NewValue & ") "
        Else
            SqlNvl = "iif(isnull(" & fld & "), " & NewValue & ", " & fld & ") "
        End If
    End Function

    Public Function SqlNvl(fld As String, NewValue As String, NewFldName As String) As String
        If IsDBSqlServer() Then
            SqlNvl = "ISNULL(" & fld & "," & NewValue & ") as " & NewFldName & " "
        Else
            SqlNvl = "iif(isnull(" & fld & "), " & NewValue & ", " & fld & ") as " & NewFldName & " "
        End If
    End Function

    ''' <summary>
    ''' Both forms can stand alone as a WHERE condition.
    ''' </summary>
    Public Function SqlIsNull(fld As String) As String
        If IsDBSqlServer() Then
            SqlIsNull = "(" & fld & " IS NULL)"
        Else
            SqlIsNull = "isnull(" & fld & ") "
        End If
    End Function

    Public Function SqlLower() As String
        If IsDBSqlServer() Then
            SqlLower = "Lower"
        Else
            SqlLower = "Lcase"
        End If
    End Function

    Public Function SqlUpper() As String
        If IsDBSqlServer() Then
            SqlUpper = "Upper"
        Else
            SqlUpper = "Ucase"
        End If
    End Function

    ''' <summary>
    ''' The arrays are read from index 1 to NCases, and index 0 is ignored. Access Switch has no
    ''' else branch, so strElse is dropped there and a row matching no case gives NULL. For example,
    ''' two cases give "Case  When a Then x When b Then y Else z End " on SQL Server and "Switch (a,
    ''' x,b, y) " on Access.
    ''' </summary>
    Public Function SqlCase(NCases As Integer, strbExp() As String, strTrue() As String, strElse As String) As String
        Dim i As Integer

        If IsDBSqlServer() Then
            SqlCase = "Case "
            For i = 1 To NCases
                SqlCase = SqlCase & " When " & strbExp(i) & " Then " & strTrue(i)
            Next i
            SqlCase = SqlCase & " Else " & strElse & " End "

        Else
            SqlCase = "Switch ("
            For i = 1 To NCases
                If i > 1 Then SqlCase = SqlCase & ","
                SqlCase = SqlCase & strbExp(i) & ", " & strTrue(i)
            Next
            SqlCase = SqlCase & ") "

        End If
    End Function
    '-----------------------------------------------------------------------------------------------------
    Public Function NRSTablesExisting(ByRef Mess As String) As Integer
        ' Uses sys.tables, so it works only on SQL Server. Found names are appended to Mess, which
        ' is not cleared first. The count is compared with 9 by CreateDatabase, the length of this
        ' list.
        Dim strTable As String
        Dim NTables As Integer = 0
        Dim strSqlTables() As String

        ' Get a List of Table Names
        strSqlTables = {"RS_Version", "RS_Refs", "RS_SchClubs", "RS_Teams", "RS_Sites",
            "RS_Games", "RS_RefGame", "RS_Preferences", "RS_UnAvailableDays"}

        ' See if Table with this name already exists
        For Each strTable In strSqlTables
            Dim DTTables As DataTable
            DTTables = GetTab("SELECT * FROM sys.tables WHERE type = 'U' AND name = '" & strTable & "'", "Tables")

            If DTTables.Rows.Count > 0 Then
                Mess &= strTable & vbCrLf
                NTables += 1
            End If
        Next
        Return NTables

    End Function


    '-----------------------------------------------------------------------------------------------------
    Public Function CreateDatabase(bInNewDB As Boolean) As Boolean
        '-------------------------------
        ' Uses ADOX Data Dictionary to create a new database
        '-------------------------------

        'Note: Did not put Primary Key Fields as an ADOX Index.
        'If wanted, add ADOX index code similar to Players Table
        ' DID THIS FOR ALL CODES (SAMPE AS PLAYERS_ID EXCEPT ReplacE THE WORD PLAYER with Code w/o Rs_ prefix
        ' Do it the same way for all main table in ADOX Dictionary


        ' Attempts to create an ADOX Catalog object.
        ' It will throw an error if the ADOX library
        ' isn't registered, or if it isn't present.  
        Dim catADO As New ADOX.Catalog
        Dim tblADO As ADOX.Table
        Dim idxADO As ADOX.Index
        Dim strSqlCnn As String
        Dim strSql As String
        Dim strMsg As String = ""
        Dim NTables As Integer = 0

        Try
            If bIsDbSqlServer Then
                If bInNewDB Then
                    CloseDB()
                    ' The caller's database connection string is saved, because creating a
                    ' database needs a connection to master first.
                    strSqlCnn = strCnn

                    ' Create a New Database;
                    strCnn = "Provider=SQLOLEDB;Server=" & SSServer & ";Integrated security=SSPI;database=master"
                    ' The master connection always uses integrated security, whatever
                    ' SSIntegratedSecurity holds.
                    OpenDB()

                    ' See if Database already exists
                    If GetTab("SELECT name FROM master.sys.databases WHERE name = N'" & Replace(DbName, "'", "''") & "'", "Database").Rows.Count > 0 Then
                        CloseDB()
                        strCnn = strSqlCnn
                        OpenDB()

                        NTables = NRSTablesExisting(strMsg)
                        ' 9 means every listed table exists. 0 lets the user add tables to an
                        ' existing empty database, and any other count refuses.
                        If NTables = 9 Then
                            MessageBox.Show("Database and all Ref Scheduler Tables already exists on Server " & vbCrLf & vbCrLf & "Server: " & SSServer & vbCrLf & "Database: " & DbName & vbCrLf & vbCrLf & "New Database was not Created or Opened.", "Database and All Tables already Exist", MessageBoxButtons.OK)
                            Return False

                        ElseIf NTables = 0 Then
                            If MessageBox.Show("Database already exists, but no Ref Schedular Tables exist in this database" & vbCrLf & vbCrLf & "Server: " & SSServer & vbCrLf & "Database: " & DbName & vbCrLf & vbCrLf & "Did you want to add the Ref Scheduler tables to this database?", "Database already Exists without Ref Scheduler Tables", MessageBoxButtons.YesNo, MessageBoxIcon.Information) = DialogResult.No Then
                                Return False
                            End If
                        Else
                            MessageBox.Show("Database and the some Ref Scheduler Tables already exists in this database " & vbCrLf & vbCrLf & "Server: " & SSServer & vbCrLf & "Database: " & DbName & vbCrLf & vbCrLf & "The following Ref Scheduler database Tables already exist in the database: " & vbCrLf & vbCrLf & strMsg & vbCrLf & vbCrLf & "New Database was not Created or Opened.", "Database and Some Tables already Exist", MessageBoxButtons.OK)
                            Return False
                        End If

                    Else
                        ' On success the connection returns to the caller's string, which must
                        ' name the new database.
                        strSql = "CREATE DATABASE " & DbName & ";"
                        GenNonQuerySql(strSql)
                        CloseDB()
                        strCnn = strSqlCnn
                        OpenDB()
                    End If
                Else
                    ' For an existing database, any of the listed tables already present stops the
                    ' creation.
                    OpenDB()
                    NTables = NRSTablesExisting(strMsg)
                    If NTables = 9 Then
                        MessageBox.Show("All Ref Scheduler Tables already exists on Server " & vbCrLf & vbCrLf & "Server: " & SSServer & vbCrLf & "Database: " & DbName, "Database and All Tables already Exist", MessageBoxButtons.OK)
                        Return False

                    ElseIf NTables > 0 Then
                        MessageBox.Show("Database and the some Ref Scheduler Tables already exists in this database " & vbCrLf & vbCrLf & "Server: " & SSServer & vbCrLf & "Database: " & DbName & vbCrLf & vbCrLf & "The following Ref Scheduler database Tables exist in the database: " & vbCrLf & vbCrLf & strMsg, "Database and Some Tables already Exist", MessageBoxButtons.OK)
                        Return False
                    End If


                End If

                '-------------------------------
                ' Create Version Table
                strSql = "CREATE TABLE [dbo].RS_Version( VersionNumber int) "
                GenNonQuerySql(strSql)
                ' Add Version Number to Version Table
                strSql = "Insert into RS_Version (VersionNumber) Values (" & ExpectedDBVersion.ToString & ") "
                ' A new database is stamped with ExpectedDBVersion, so ChkUpdateDBVersion returns
                ' 0 for it and no UpdateDBVersion step ever runs on it. Every table created in
                ' this method must already carry each column the update steps add, on both
                ' engines, or a new database will lack columns that an upgraded one has.
                GenNonQuerySql(strSql)

                '-------------------------------
                ' Create RS_Chapters Table
                strSql = "CREATE TABLE RS_Chapters( Chp_ID [int] IDENTITY(1,1) NOT NULL,Chapter_Code varchar(12) Null,RefDID [int] Null Default 0, SchClubDID [int] Null Default 0, LeagueDID [int] Null Default 0, TeamDID [int] Null Default 0, SiteDID [int] Null Default 0, GameDID [int] Null Default 0, PlayerDID [int] Null Default 0, AnnDID [int] Null Default 0, VidDID [int] Null Default 0)"
                GenNonQuerySql(strSql)

                ' Add Chapter 1 as default
                strSql = "Insert into RS_Chapters (Chapter_Code) values ('1')"
                GenNonQuerySql(strSql)

                '-------------------------------
                ' Create new RS_Refs Table
                strSql = "CREATE TABLE [dbo].RS_Refs(Ref_ID [int] IDENTITY(1,1) NOT NULL,Chp_ID [int] NOT NULL,DID [int] Null Default 0, Firstname [nvarchar](50) NULL,Lastname [nvarchar](50) Null, StreetAddr [nvarchar](50) Null, City [nvarchar](50) Null, State [nvarchar](50) Null, Zip [nvarchar](50) Null, HomePhone [nvarchar](15) Null, WorkPhone [nvarchar](15) Null, CellPhone [nvarchar](15) Null, StartDate [DateTime] Null, BirthDate [DateTime] Null, LastLoginDate [DateTime] Null, ActiveFlag [nvarchar](1) Null, Class [nvarchar](25) Null, DuesPaid [nvarchar](1) Null, FeesOwed [float] Null, FeesDue [float] Null, MeetingsAttended [int] Null, RulesIntAttended [nvarchar](1) Null, Email [nvarchar](100) Null, AltEmail [nvarchar](100) Null, InternetDisplayPrivilege [int] Null, InternetPassword [nvarchar](25) Null, Image_Content [Image] Null, Image_Size [int] Null, TimeAvailable [nvarchar](15) Null, RefGuid [nvarchar](36) Null Default '', bPPAcnt [nvarchar](1) Null Default 'N') ON [PRIMARY]"
                GenNonQuerySql(strSql)
                strSql = "CREATE NONCLUSTERED INDEX [NI_Chp_ID] ON [dbo].[RS_Refs]([Chp_ID] Asc)"
                GenNonQuerySql(strSql)


                '-------------------------------
                strSql = "CREATE TABLE [dbo].RS_SchClubs(SchClub_ID [int] IDENTITY(1,1) NOT NULL,Chp_ID [int] NOT NULL,DID [int] Null Default 0, SchClubName [nvarchar](100) Null, StreetAddr [nvarchar](50) Null, City [nvarchar](50) Null, State [nvarchar](50) Null, Zip [nvarchar](50) Null, Phone [nvarchar](15) Null, ADFirstname [nvarchar](50) NULL,ADLastname [nvarchar](50) Null, ADPhone [nvarchar](15) Null, ADCellPhone [nvarchar](15) Null, Email [nvarchar](100) Null, SchClubType [nvarchar](50) Null, LastLoginDate [DateTime] Null, InternetPassword [nvarchar](25) Null ) ON [PRIMARY]"
                GenNonQuerySql(strSql)
                strSql = "CREATE NONCLUSTERED INDEX [NI_Chp_ID] ON [dbo].[RS_SchClubs]([Chp_ID] Asc)"
                GenNonQuerySql(strSql)

                '-------------------------------
                strSql = "CREATE TABLE [dbo].RS_Teams(Team_ID [int] IDENTITY(1,1) NOT NULL,Chp_ID [int] NOT NULL,DID [int] Null Default 0, SchClub_ID [int] NULL,TeamType [nvarchar](50) NULL,NickName [nvarchar](50) NULL,AgeGroup [nvarchar](50) Null, Class [nvarchar](25) Null, CoachFirstname [nvarchar](50) NULL,CoachLastname [nvarchar](50) NULL,CoachHomePhone [nvarchar](15) NULL,CoachWorkPhone [nvarchar](15) NULL,CoachCellPhone [nvarchar](15) NULL,CoachEmail [nvarchar](50) NULL,LastLoginDate [DateTime] Null, InternetPassword [nvarchar](25) Null ) ON [PRIMARY]"
                GenNonQuerySql(strSql)
                strSql = "CREATE NONCLUSTERED INDEX [NI_Chp_ID] ON [dbo].[RS_Teams]([Chp_ID] Asc)"
                GenNonQuerySql(strSql)

                '-------------------------------
                strSql = "CREATE TABLE [dbo].RS_Sites(Site_ID [int] IDENTITY(1,1) NOT NULL,DID [int] Null Default 0, SchClub_ID [int] NULL,GameSite [nvarchar](50) NULL,GameSiteAddress [nvarchar](200) Null, Chp_ID [int] NOT NULL ) ON [PRIMARY]"
                GenNonQuerySql(strSql)
                strSql = "CREATE NONCLUSTERED INDEX [NI_Chp_ID] ON [dbo].[RS_Sites]([Chp_ID] Asc)"
                GenNonQuerySql(strSql)

                'League      org   25  DID,League, Ref1Fee, Ref2Fee, Chp    
                strSql = "CREATE TABLE [dbo].RS_Leagues(League_ID [int] IDENTITY(1,1) NOT NULL,DID [int] Null Default 0, League [nvarchar](50) NULL,Ref1Fee [float] Null, Ref2Fee [float] Null, Chp_ID [int] NOT NULL ) ON [PRIMARY]"
                GenNonQuerySql(strSql)
                strSql = "CREATE NONCLUSTERED INDEX [NI_Chp_ID] ON [dbo].[RS_Leagues]([Chp_ID] Asc)"
                GenNonQuerySql(strSql)

                '-------------------------------
                strSql = "CREATE TABLE [dbo].RS_Games(Game_ID [int] IDENTITY(1,1) NOT NULL,Chp_ID [int] NOT NULL,DID [int] Null Default 0, Home_ID [int] NULL,Visitor_ID [int] NULL,GameDate [DateTime] Null, NumberRefs [int] NULL,Status [nvarchar](50) Null, Site_ID [int] NULL,Score [nvarchar](50) Null, Winner [nvarchar](50) Null, Comments [nvarchar](255) NULL,GameType [nvarchar](50) Null, HRFee [float] Null, RefFee [float] Null ) ON [PRIMARY]"
                GenNonQuerySql(strSql)
                strSql = "CREATE NONCLUSTERED INDEX [NI_Chp_ID] ON [dbo].[RS_Games]([Chp_ID] Asc)"
                GenNonQuerySql(strSql)

                '-------------------------------
                strSql = "CREATE TABLE [dbo].RS_RefGame(Game_ID [int] NOT NULL,Ref_ID [int] Not NULL,Pos [int] Not NULL,Notified [nvarchar](1) Null, Confirmed [nvarchar](1) Null, Paid [nvarchar](1) Null, ReminderSent [nvarchar](1) Null, Distance_Text [nvarchar](50) Null, Distance_Meters [int] NULL Default 0,Time_Text [nvarchar](50) Null,Time_Seconds [int] NULL Default 0,Pay [float] Null Default 0.0, Chp_ID [int] NOT NULL) ON [PRIMARY]"
                GenNonQuerySql(strSql)
                strSql = "CREATE NONCLUSTERED INDEX [NI_Chp_ID] ON [dbo].[RS_RefGame]([Chp_ID] Asc)"
                GenNonQuerySql(strSql)

                '-------------------------------
                strSql = "CREATE TABLE [dbo].RS_Preferences(Pre_ID [int] IDENTITY(1,1) NOT NULL,KeyName [nvarchar](50) Null, Valu [nvarchar](100) Null, Chp_ID [int] NOT NULL) ON [PRIMARY]"
                GenNonQuerySql(strSql)
                strSql = "CREATE NONCLUSTERED INDEX [NI_Chp_ID] ON [dbo].[RS_Preferences]([Chp_ID] Asc)"
                GenNonQuerySql(strSql)

                '-------------------------------
                strSql = "CREATE TABLE [dbo].RS_UnAvailableDays(Ref_ID [int] NOT NULL,Chp_ID [int] NOT NULL,UnAvailableDay [DateTime] Null, UADayEnd [DateTime] Null, MultiDay [int] NULL Default 0,PartialDay [int] NULL Default 0,StartTime [DateTime] NULL,EndTime [DateTime] NULL) ON [PRIMARY]"
                GenNonQuerySql(strSql)
                strSql = "CREATE NONCLUSTERED INDEX [NI_Chp_ID] ON [dbo].[RS_UnAvailableDays]([Chp_ID] Asc)"
                GenNonQuerySql(strSql)

                '-------------------------------
                strSql = "CREATE TABLE RS_Announcements(Ann_ID [int] IDENTITY(1,1) NOT NULL,DID [int] Null Default 0, RefAuthor_ID [int] NOT NULL,Ann_Date [DateTime] NULL,Message [nvarchar](max) Null, Ann_Hide [char] Null, Chp_ID [int] NOT NULL) ON [PRIMARY]"
                GenNonQuerySql(strSql)
                strSql = "CREATE NONCLUSTERED INDEX [NI_Chp_ID] ON [dbo].[RS_Announcements]([Chp_ID] Asc)"
                GenNonQuerySql(strSql)

                '-------------------------------
                strSql = "CREATE TABLE [dbo].RS_Players(Player_ID [int] IDENTITY(1,1) NOT NULL,Chp_ID [int] NOT NULL, DID [int] Null Default 0, Team_ID [int] NULL,SchClub_ID [int] NULL,Firstname [nvarchar](50) NULL,Lastname [nvarchar](50) Null, StreetAddr [nvarchar](50) Null, City [nvarchar](50) Null, State [nvarchar](50) Null, Zip [nvarchar](50) Null, HomePhone [nvarchar](15) Null, WorkPhone [nvarchar](15) Null, CellPhone [nvarchar](15) Null, StartDate [DateTime] Null, BirthDate [DateTime] Null, LastLoginDate [DateTime] Null, ActiveFlag [nvarchar](1) Null, PlyrPosition [nvarchar](50) Null, Class [nvarchar](25) Null, Email [nvarchar](100) Null, Image_Content [Image] Null, Image_Size [int] Null, InternetPassword [nvarchar](25) Null ) ON [PRIMARY]"
                GenNonQuerySql(strSql)
                strSql = "CREATE NONCLUSTERED INDEX [NI_Chp_ID] ON [dbo].[RS_Players]([Chp_ID] Asc)"
                GenNonQuerySql(strSql)

                '-------------------------------
                strSql = "CREATE TABLE [dbo].RS_Blocks(Ref_DID [int] NOT NULL,Chp_ID [int] NOT NULL, UserType [nvarchar](1) Null, Block_DID [int] NULL,Block_Subject [int] NULL,Block_Type [int] NULL,Block_Order [int] NULL) ON [PRIMARY]"
                GenNonQuerySql(strSql)
                strSql = "CREATE NONCLUSTERED INDEX [NI_Chp_ID] ON [dbo].[RS_Blocks]([Chp_ID] Asc)"
                GenNonQuerySql(strSql)

                ' DistTime
                ' DT_ID, Ref_ID, Site_ID, SchClub_ID, Distance_Text, Distance_Meters, Time_Text, Time_Seconds, Chp_ID
                ' int     int     int      int         nv(50)          65              nv(50)      int           int     int 
                strSql = "CREATE TABLE [dbo].RS_DistTime(DT_ID [int] IDENTITY(1,1) NOT NULL, Ref_ID [int] NOT NULL, Site_ID [int] NOT NULL, SchClub_ID [int] NOT NULL, Distance_Text [nvarchar] (50) Null Default '', Distance_Meters int Null Default 0, Time_Text [nvarchar] (50) Null Default '', Time_Seconds int Null Default 0, Chp_ID [int] NOT NULL ) ON [PRIMARY]"
                GenNonQuerySql(strSql)
                strSql = "CREATE NONCLUSTERED INDEX [NI_Chp_ID] ON [dbo].[RS_DistTime]([Chp_ID] Asc)"
                GenNonQuerySql(strSql)

                ' Created only when absent, so an existing copy is kept.
                If GetTab("SELECT * FROM sys.tables WHERE type = 'U' AND name = 't_JDM_EleTabsHierarchy2'", "Tables").Rows.Count = 0 Then
                    strSql = "CREATE TABLE [dbo].[t_JDM_EleTabsHierarchy2]([Rec_Order] [int] NULL,[Table_Rs] [nvarchar](50) NULL,[Valu] [nvarchar](25) NULL) ON [PRIMARY]"
                    GenNonQuerySql(strSql)
                End If

                'VIDEOS   Rating varchar, title varchar, url varchar, DateRemovedFrom Display Varchar
                strSql = "CREATE TABLE [dbo].RS_Videos(Vid_ID [int] IDENTITY(1,1) NOT NULL,DID [int] Not Null Default 0, Rating varchar(20) Null, Title varchar(100) Null,Url varchar(250) Null,Vid_Date [DateTime] NULL,Description varchar(250) Null, Vid_Url varchar(20) Null, Chp_ID [int] NOT NULL) ON [PRIMARY]"
                GenNonQuerySql(strSql)

            Else
                strCnn = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & DbName
                ' Create makes a new Jet 4.0 file at DbName. It fails when the file already
                ' exists.
                catADO.Create(strCnn)

                'Create new table. 
                tblADO = New ADOX.Table

                ' table properties 
                tblADO.Name = "RS_Refs"
                ' ParentCatalog must be set before provider properties such as AutoIncrement can
                ' be reached through Properties.
                tblADO.ParentCatalog = catADO

                ' Table fields
                tblADO.Columns.Append("Ref_ID", ADOX.DataTypeEnum.adInteger)
                tblADO.Columns("Ref_ID").Properties("AutoIncrement").Value = True
                tblADO.Columns.Append("Chp_ID", ADOX.DataTypeEnum.adInteger)
                tblADO.Columns.Append("DID", ADOX.DataTypeEnum.adInteger)
                tblADO.Columns.Append("Firstname", ADOX.DataTypeEnum.adVarWChar, 50)
                tblADO.Columns.Append("Lastname", ADOX.DataTypeEnum.adVarWChar, 50)
                tblADO.Columns.Append("StreetAddr", ADOX.DataTypeEnum.adVarWChar, 50)
                tblADO.Columns.Append("City", ADOX.DataTypeEnum.adVarWChar, 50)
                tblADO.Columns.Append("State", ADOX.DataTypeEnum.adVarWChar, 50)
                tblADO.Columns.Append("Zip", ADOX.DataTypeEnum.adVarWChar, 50)
                tblADO.Columns.Append("HomePhone", ADOX.DataTypeEnum.adVarWChar, 15)
                tblADO.Columns.Append("WorkPhone", ADOX.DataTypeEnum.adVarWChar, 15)
                tblADO.Columns.Append("CellPhone", ADOX.DataTypeEnum.adVarWChar, 15)
                tblADO.Columns.Append("StartDate", ADOX.DataTypeEnum.adDate, 0)
                tblADO.Columns.Append("BirthDate", ADOX.DataTypeEnum.adDate, 0)
                tblADO.Columns.Append("LastLoginDate", ADOX.DataTypeEnum.adDate, 0)
                tblADO.Columns.Append("ActiveFlag", ADOX.DataTypeEnum.adVarWChar, 1)
                tblADO.Columns.Append("Class", ADOX.DataTypeEnum.adVarWChar, 25)
                tblADO.Columns.Append("DuesPaid", ADOX.DataTypeEnum.adVarWChar, 1)
                tblADO.Columns.Append("FeesOwed", ADOX.DataTypeEnum.adDouble, 0)
                tblADO.Columns.Append("FeesDue", ADOX.DataTypeEnum.adDouble, 0)
                tblADO.Columns.Append("MeetingsAttended", ADOX.DataTypeEnum.adInteger, 0)
                tblADO.Columns.Append("RulesIntAttended", ADOX.DataTypeEnum.adVarWChar, 1)
                tblADO.Columns.Append("Email", ADOX.DataTypeEnum.adVarWChar, 100)
                tblADO.Columns.Append("AltEmail", ADOX.DataTypeEnum.adVarWChar, 100)
                tblADO.Columns.Append("InternetDisplayPrivilege", ADOX.DataTypeEnum.adInteger, 0)
                tblADO.Columns.Append("InternetPassword", ADOX.DataTypeEnum.adVarWChar, 25)
                tblADO.Columns.Append("Image_Content", ADOX.DataTypeEnum.adLongVarBinary, 0)
                tblADO.Columns.Append("Image_Size", ADOX.DataTypeEnum.adInteger, 0)
                tblADO.Columns.Append("TimeAvailable", ADOX.DataTypeEnum.adVarWChar, 15)
                tblADO.Columns.Append("RefGuid", ADOX.DataTypeEnum.adVarWChar, 36)
                tblADO.Columns.Append("bPPAcnt", ADOX.DataTypeEnum.adVarWChar, 1)

                ' Append a primary key to the table 
                SetNullableZeroLen(tblADO, "Ref_ID")

                ' SetNullableZeroLen, called just above, has made every column nullable except the
                ' key and Chp_ID. The key then gets a unique primary index.
                idxADO = New ADOX.Index
                idxADO.Name = "Ref_IDX"
                idxADO.PrimaryKey = True
                idxADO.Unique = True
                idxADO.Columns.Append("Ref_ID", ADOX.DataTypeEnum.adVarWChar, 0)

                ' -- Add the index to the table. This will actually create it.
                tblADO.Indexes.Append(idxADO)

                ' -- APPEND the table to the catalog --
                catADO.Tables.Append(tblADO)

                tblADO = New ADOX.Table
                tblADO.Name = "RS_SchClubs"
                tblADO.ParentCatalog = catADO
                tblADO.Columns.Append("SchClub_ID", ADOX.DataTypeEnum.adInteger)
                tblADO.Columns("SchClub_ID").Properties("AutoIncrement").Value = True
                tblADO.Columns.Append("Chp_ID", ADOX.DataTypeEnum.adInteger)
                tblADO.Columns.Append("DID", ADOX.DataTypeEnum.adInteger)
                tblADO.Columns.Append("SchClubName", ADOX.DataTypeEnum.adVarWChar, 100)
                tblADO.Columns.Append("StreetAddr", ADOX.DataTypeEnum.adVarWChar, 50)
                tblADO.Columns.Append("City", ADOX.DataTypeEnum.adVarWChar, 50)
                tblADO.Columns.Append("State", ADOX.DataTypeEnum.adVarWChar, 50)
                tblADO.Columns.Append("Zip", ADOX.DataTypeEnum.adVarWChar, 50)
                tblADO.Columns.Append("Phone", ADOX.DataTypeEnum.adVarWChar, 15)
                tblADO.Columns.Append("ADFirstname", ADOX.DataTypeEnum.adVarWChar, 50)
                tblADO.Columns.Append("ADLastname", ADOX.DataTypeEnum.adVarWChar, 50)
                tblADO.Columns.Append("ADPhone", ADOX.DataTypeEnum.adVarWChar, 15)
                tblADO.Columns.Append("ADCellPhone", ADOX.DataTypeEnum.adVarWChar, 15)
                tblADO.Columns.Append("Email", ADOX.DataTypeEnum.adVarWChar, 100)
                tblADO.Columns.Append("SchClubType", ADOX.DataTypeEnum.adVarWChar, 50)
                tblADO.Columns.Append("LastLoginDate", ADOX.DataTypeEnum.adDate, 0)
                tblADO.Columns.Append("InternetPassword", ADOX.DataTypeEnum.adVarWChar, 25)

                SetNullableZeroLen(tblADO, "SchClub_ID")
                idxADO = New ADOX.Index
                idxADO.Name = "SchClub_IDX"
                idxADO.PrimaryKey = True
                idxADO.Unique = True
                idxADO.Columns.Append("SchClub_ID", ADOX.DataTypeEnum.adVarWChar, 0)
                tblADO.Indexes.Append(idxADO)
                catADO.Tables.Append(tblADO)

                tblADO = New ADOX.Table
                tblADO.Name = "RS_Teams"
                tblADO.ParentCatalog = catADO
                tblADO.Columns.Append("Team_ID", ADOX.DataTypeEnum.adInteger)
                tblADO.Columns("Team_ID").Properties("AutoIncrement").Value = True
                tblADO.Columns.Append("SchClub_ID", ADOX.DataTypeEnum.adInteger)
                tblADO.Columns.Append("Chp_ID", ADOX.DataTypeEnum.adInteger)
                tblADO.Columns.Append("DID", ADOX.DataTypeEnum.adInteger)
                tblADO.Columns.Append("TeamType", ADOX.DataTypeEnum.adVarWChar, 50)
                tblADO.Columns.Append("NickName", ADOX.DataTypeEnum.adVarWChar, 50)
                tblADO.Columns.Append("AgeGroup", ADOX.DataTypeEnum.adVarWChar, 50)
                tblADO.Columns.Append("Class", ADOX.DataTypeEnum.adVarWChar, 25)
                tblADO.Columns.Append("CoachFirstname", ADOX.DataTypeEnum.adVarWChar, 50)
                tblADO.Columns.Append("CoachLastname", ADOX.DataTypeEnum.adVarWChar, 50)
                tblADO.Columns.Append("CoachHomePhone", ADOX.DataTypeEnum.adVarWChar, 15)
                tblADO.Columns.Append("CoachWorkPhone", ADOX.DataTypeEnum.adVarWChar, 15)
                tblADO.Columns.Append("CoachCellPhone", ADOX.DataTypeEnum.adVarWChar, 15)
                tblADO.Columns.Append("CoachEmail", ADOX.DataTypeEnum.adVarWChar, 50)
                tblADO.Columns.Append("LastLoginDate", ADOX.DataTypeEnum.adDate, 0)
                tblADO.Columns.Append("InternetPassword", ADOX.DataTypeEnum.adVarWChar, 25)
                SetNullableZeroLen(tblADO, "Team_ID")

                idxADO = New ADOX.Index
                idxADO.Name = "Team_IDX"
                idxADO.PrimaryKey = True
                idxADO.Unique = True
                idxADO.Columns.Append("Team_ID", ADOX.DataTypeEnum.adVarWChar, 0)
                tblADO.Indexes.Append(idxADO)

                catADO.Tables.Append(tblADO)

                tblADO = New ADOX.Table
                tblADO.Name = "RS_Players"
                tblADO.ParentCatalog = catADO

                tblADO.Columns.Append("Player_ID", ADOX.DataTypeEnum.adInteger)
                tblADO.Columns("Player_ID").Properties("AutoIncrement").Value = True
                tblADO.Columns.Append("Chp_ID", ADOX.DataTypeEnum.adInteger)
                tblADO.Columns.Append("DID", ADOX.DataTypeEnum.adInteger)
                tblADO.Columns.Append("Team_ID", ADOX.DataTypeEnum.adInteger)
                tblADO.Columns.Append("SchClub_ID", ADOX.DataTypeEnum.adInteger)
                tblADO.Columns.Append("Firstname", ADOX.DataTypeEnum.adVarWChar, 50)
                tblADO.Columns.Append("Lastname", ADOX.DataTypeEnum.adVarWChar, 50)
                tblADO.Columns.Append("StreetAddr", ADOX.DataTypeEnum.adVarWChar, 50)
                tblADO.Columns.Append("City", ADOX.DataTypeEnum.adVarWChar, 50)
                tblADO.Columns.Append("State", ADOX.DataTypeEnum.adVarWChar, 50)
                tblADO.Columns.Append("Zip", ADOX.DataTypeEnum.adVarWChar, 50)
                tblADO.Columns.Append("HomePhone", ADOX.DataTypeEnum.adVarWChar, 15)
                tblADO.Columns.Append("WorkPhone", ADOX.DataTypeEnum.adVarWChar, 15)
                tblADO.Columns.Append("CellPhone", ADOX.DataTypeEnum.adVarWChar, 15)
                tblADO.Columns.Append("StartDate", ADOX.DataTypeEnum.adDate, 0)
                tblADO.Columns.Append("BirthDate", ADOX.DataTypeEnum.adDate, 0)
                tblADO.Columns.Append("LastLoginDate", ADOX.DataTypeEnum.adDate, 0)
                tblADO.Columns.Append("ActiveFlag", ADOX.DataTypeEnum.adVarWChar, 1)
                tblADO.Columns.Append("PlyrPosition", ADOX.DataTypeEnum.adVarWChar, 50)
                tblADO.Columns.Append("Class", ADOX.DataTypeEnum.adVarWChar, 25)
                tblADO.Columns.Append("Email", ADOX.DataTypeEnum.adVarWChar, 100)
                tblADO.Columns.Append("InternetPassword", ADOX.DataTypeEnum.adVarWChar, 25)
                tblADO.Columns.Append("Image_Content", ADOX.DataTypeEnum.adLongVarBinary, 0)
                tblADO.Columns.Append("Image_Size", ADOX.DataTypeEnum.adInteger, 0)
                SetNullableZeroLen(tblADO, "Player_ID")

                idxADO = New ADOX.Index
                idxADO.Name = "Player_IDX"
                idxADO.PrimaryKey = True
                idxADO.Unique = True
                idxADO.Columns.Append("Player_ID", ADOX.DataTypeEnum.adVarWChar, 0)
                tblADO.Indexes.Append(idxADO)

                catADO.Tables.Append(tblADO)


                'Create new table. 
                tblADO = New ADOX.Table

                ' table properties 
                tblADO.Name = "RS_Sites"
                tblADO.ParentCatalog = catADO

                ' Table fields
                tblADO.Columns.Append("Site_ID", ADOX.DataTypeEnum.adInteger)
                tblADO.Columns("Site_ID").Properties("AutoIncrement").Value = True
                tblADO.Columns.Append("SchClub_ID", ADOX.DataTypeEnum.adInteger)
                tblADO.Columns.Append("Chp_ID", ADOX.DataTypeEnum.adInteger)
                tblADO.Columns.Append("DID", ADOX.DataTypeEnum.adInteger)
                tblADO.Columns.Append("GameSite", ADOX.DataTypeEnum.adVarWChar, 50)
                tblADO.Columns.Append("GameSiteAddress", ADOX.DataTypeEnum.adVarWChar, 200)

                ' Append a primary key to the table 
                SetNullableZeroLen(tblADO, "Site_ID")

                idxADO = New ADOX.Index
                idxADO.Name = "Site_IDX"
                idxADO.PrimaryKey = True
                idxADO.Unique = True
                idxADO.Columns.Append("Site_ID", ADOX.DataTypeEnum.adVarWChar, 0)

                ' -- Add the index to the table. This will actually create it.
                tblADO.Indexes.Append(idxADO)

                ' -- APPEND the table to the catalog --
                catADO.Tables.Append(tblADO)

                'Create new table. 
                tblADO = New ADOX.Table

                ' table properties 
                tblADO.Name = "RS_Leagues"
                tblADO.ParentCatalog = catADO

                ' Table fields
                tblADO.Columns.Append("League_ID", ADOX.DataTypeEnum.adInteger)
                tblADO.Columns("League_ID").Properties("AutoIncrement").Value = True
                tblADO.Columns.Append("Chp_ID", ADOX.DataTypeEnum.adInteger)
                tblADO.Columns.Append("DID", ADOX.DataTypeEnum.adInteger)
                tblADO.Columns.Append("League", ADOX.DataTypeEnum.adVarWChar, 50)
                tblADO.Columns.Append("Ref1Fee", ADOX.DataTypeEnum.adDouble, 0)
                tblADO.Columns.Append("Ref2Fee", ADOX.DataTypeEnum.adDouble, 0)

                ' Append a primary key to the table 
                SetNullableZeroLen(tblADO, "League_ID")

                idxADO = New ADOX.Index
                idxADO.Name = "League_IDX"
                idxADO.PrimaryKey = True
                idxADO.Unique = True
                idxADO.Columns.Append("League_ID", ADOX.DataTypeEnum.adVarWChar, 0)

                ' -- Add the index to the table. This will actually create it.
                tblADO.Indexes.Append(idxADO)

                ' -- APPEND the table to the catalog --
                catADO.Tables.Append(tblADO)

                'Create new table. 
                tblADO = New ADOX.Table

                ' table properties 
                tblADO.Name = "RS_Games"
                tblADO.ParentCatalog = catADO

                tblADO.Columns.Append("Game_ID", ADOX.DataTypeEnum.adInteger)
                tblADO.Columns("Game_ID").Properties("AutoIncrement").Value = True
                tblADO.Columns.Append("Chp_ID", ADOX.DataTypeEnum.adInteger)
                tblADO.Columns.Append("DID", ADOX.DataTypeEnum.adInteger)
                tblADO.Columns.Append("Home_ID", ADOX.DataTypeEnum.adInteger)
                tblADO.Columns.Append("Visitor_ID", ADOX.DataTypeEnum.adInteger)
                tblADO.Columns.Append("GameDate", ADOX.DataTypeEnum.adDate, 0)
                tblADO.Columns.Append("NumberRefs", ADOX.DataTypeEnum.adInteger)
                tblADO.Columns.Append("Status", ADOX.DataTypeEnum.adVarWChar, 50)
                tblADO.Columns.Append("Site_ID", ADOX.DataTypeEnum.adInteger)
                tblADO.Columns.Append("Score", ADOX.DataTypeEnum.adVarWChar, 50)
                tblADO.Columns.Append("Winner", ADOX.DataTypeEnum.adVarWChar, 50)

                tblADO.Columns.Append("Comments", ADOX.DataTypeEnum.adVarWChar, 255)
                tblADO.Columns.Append("GameType", ADOX.DataTypeEnum.adVarWChar, 50)
                tblADO.Columns.Append("HRFee", ADOX.DataTypeEnum.adDouble, 0)
                tblADO.Columns.Append("RefFee", ADOX.DataTypeEnum.adDouble, 0)

                ' Append a primary key to the table 
                SetNullableZeroLen(tblADO, "Game_ID")

                idxADO = New ADOX.Index
                idxADO.Name = "Game_IDX"
                idxADO.PrimaryKey = True
                idxADO.Unique = True
                idxADO.Columns.Append("Game_ID", ADOX.DataTypeEnum.adVarWChar, 0)

                ' -- Add the index to the table. This will actually create it.
                tblADO.Indexes.Append(idxADO)

                ' -- APPEND the table to the catalog --
                catADO.Tables.Append(tblADO)

                tblADO = New ADOX.Table
                tblADO.Name = "RS_RefGame"
                tblADO.ParentCatalog = catADO

                tblADO.Columns.Append("Game_ID", ADOX.DataTypeEnum.adInteger)
                tblADO.Columns.Append("Ref_ID", ADOX.DataTypeEnum.adInteger)
                tblADO.Columns.Append("Pos", ADOX.DataTypeEnum.adInteger)
                tblADO.Columns.Append("Notified", ADOX.DataTypeEnum.adVarWChar, 1)
                tblADO.Columns.Append("Confirmed", ADOX.DataTypeEnum.adVarWChar, 1)
                tblADO.Columns.Append("Paid", ADOX.DataTypeEnum.adVarWChar, 1)
                tblADO.Columns.Append("ReminderSent", ADOX.DataTypeEnum.adVarWChar, 1)

                tblADO.Columns.Append("Distance_Text", ADOX.DataTypeEnum.adVarWChar, 50)
                tblADO.Columns.Append("Distance_Meters", ADOX.DataTypeEnum.adInteger)
                tblADO.Columns.Append("Time_Text", ADOX.DataTypeEnum.adVarWChar, 50)
                tblADO.Columns.Append("Time_Seconds", ADOX.DataTypeEnum.adInteger)
                tblADO.Columns.Append("Pay", ADOX.DataTypeEnum.adDouble, 0)

                tblADO.Columns.Append("Chp_ID", ADOX.DataTypeEnum.adInteger)
                ' No column has this name, so every RS_RefGame column except Chp_ID is made
                ' nullable.
                SetNullableZeroLen(tblADO, "RefGame_ID")

                catADO.Tables.Append(tblADO)

                tblADO = New ADOX.Table
                tblADO.Name = "RS_Preferences"
                tblADO.ParentCatalog = catADO
                tblADO.Columns.Append("Pre_ID", ADOX.DataTypeEnum.adInteger)
                tblADO.Columns.Append("Chp_ID", ADOX.DataTypeEnum.adInteger)
                tblADO.Columns("Pre_ID").Properties("AutoIncrement").Value = True
                tblADO.Columns.Append("KeyName", ADOX.DataTypeEnum.adVarWChar, 50)
                tblADO.Columns.Append("Valu", ADOX.DataTypeEnum.adVarWChar, 100)
                SetNullableZeroLen(tblADO, "Pre_ID")

                idxADO = New ADOX.Index
                idxADO.Name = "Pre_IDX"
                idxADO.PrimaryKey = True
                idxADO.Unique = True
                idxADO.Columns.Append("Pre_ID", ADOX.DataTypeEnum.adVarWChar, 0)
                tblADO.Indexes.Append(idxADO)

                catADO.Tables.Append(tblADO)

                tblADO = New ADOX.Table
                tblADO.Name = "RS_UnAvailableDays"
                tblADO.Columns.Append("Ref_ID", ADOX.DataTypeEnum.adInteger)
                tblADO.Columns.Append("Chp_ID", ADOX.DataTypeEnum.adInteger)
                tblADO.Columns.Append("UnAvailableDay", ADOX.DataTypeEnum.adDate)
                tblADO.Columns.Append("UADayEnd", ADOX.DataTypeEnum.adDate)
                tblADO.Columns.Append("MultiDay", ADOX.DataTypeEnum.adInteger)
                tblADO.Columns.Append("PartialDay", ADOX.DataTypeEnum.adInteger)
                tblADO.Columns.Append("StartTime", ADOX.DataTypeEnum.adDate)
                tblADO.Columns.Append("EndTime", ADOX.DataTypeEnum.adDate)
                catADO.Tables.Append(tblADO)

                tblADO = New ADOX.Table
                tblADO.Name = "RS_Announcements"
                tblADO.ParentCatalog = catADO
                tblADO.Columns.Append("Ann_ID", ADOX.DataTypeEnum.adInteger)
                tblADO.Columns("Ann_ID").Properties("AutoIncrement").Value = True
                tblADO.Columns.Append("Chp_ID", ADOX.DataTypeEnum.adInteger)
                tblADO.Columns.Append("DID", ADOX.DataTypeEnum.adInteger)
                tblADO.Columns.Append("RefAuthor_ID", ADOX.DataTypeEnum.adInteger)
                tblADO.Columns.Append("Ann_Date", ADOX.DataTypeEnum.adDate, 0)
                tblADO.Columns.Append("Ann_Hide", ADOX.DataTypeEnum.adVarWChar, 1)
                tblADO.Columns.Append("Message", ADOX.DataTypeEnum.adLongVarWChar, 0)
                SetNullableZeroLen(tblADO, "Ann_ID")

                idxADO = New ADOX.Index
                idxADO.Name = "Ann_IDX"
                idxADO.PrimaryKey = True
                idxADO.Unique = True
                idxADO.Columns.Append("Ann_ID", ADOX.DataTypeEnum.adVarWChar, 0)
                tblADO.Indexes.Append(idxADO)

                catADO.Tables.Append(tblADO)

                tblADO = New ADOX.Table
                tblADO.Name = "RS_Blocks"
                tblADO.ParentCatalog = catADO

                ' Optins for constraints:  Set constraint = New ADOX.TableConstraint
                '   adKeyPrimary    This constraint is a primary key constraint.
                ' You can add a constraint to this table using constraint.Keytype = adKeyPrimary and constraint.ConstraintColumns.Append("ServiceID", adBigInt)

                tblADO.Columns.Append("Ref_DID", ADOX.DataTypeEnum.adInteger)
                tblADO.Columns.Append("Chp_ID", ADOX.DataTypeEnum.adInteger)
                tblADO.Columns.Append("UserType", ADOX.DataTypeEnum.adVarWChar, 1)
                tblADO.Columns.Append("Block_DID", ADOX.DataTypeEnum.adInteger)
                tblADO.Columns.Append("Block_Subject", ADOX.DataTypeEnum.adInteger)
                tblADO.Columns.Append("Block_Type", ADOX.DataTypeEnum.adInteger)
                tblADO.Columns.Append("Block_Order", ADOX.DataTypeEnum.adInteger)
                catADO.Tables.Append(tblADO)

                tblADO = New ADOX.Table
                tblADO.Name = "RS_DistTime"
                tblADO.ParentCatalog = catADO
                ' Table fields
                tblADO.Columns.Append("DT_ID", ADOX.DataTypeEnum.adInteger)
                tblADO.Columns("DT_ID").Properties("AutoIncrement").Value = True
                tblADO.Columns.Append("Chp_ID", ADOX.DataTypeEnum.adInteger)
                tblADO.Columns.Append("Ref_ID", ADOX.DataTypeEnum.adInteger)
                tblADO.Columns.Append("Site_ID", ADOX.DataTypeEnum.adInteger)
                tblADO.Columns.Append("SchClub_ID", ADOX.DataTypeEnum.adInteger)
                tblADO.Columns.Append("Distance_Text", ADOX.DataTypeEnum.adVarWChar, 50)
                tblADO.Columns.Append("Distance_Meters", ADOX.DataTypeEnum.adInteger)
                tblADO.Columns.Append("Time_Text", ADOX.DataTypeEnum.adVarWChar, 50)
                tblADO.Columns.Append("Time_Seconds", ADOX.DataTypeEnum.adInteger)
                catADO.Tables.Append(tblADO)

                'VIDEOS   Rating varchar, title varchar, url varchar, DateRemovedFrom Display Varchar
                tblADO = New ADOX.Table

                ' table properties 
                tblADO.Name = "RS_Videos"
                tblADO.ParentCatalog = catADO

                ' Table fields
                tblADO.Columns.Append("VID_ID", ADOX.DataTypeEnum.adInteger)
                tblADO.Columns("VID_ID").Properties("AutoIncrement").Value = True
                tblADO.Columns.Append("Chp_ID", ADOX.DataTypeEnum.adInteger)
                tblADO.Columns.Append("DID", ADOX.DataTypeEnum.adInteger)
                tblADO.Columns.Append("Rating", ADOX.DataTypeEnum.adVarWChar, 20)
                tblADO.Columns.Append("Title", ADOX.DataTypeEnum.adVarWChar, 100)
                tblADO.Columns.Append("Url", ADOX.DataTypeEnum.adVarWChar, 250)
                tblADO.Columns.Append("Vid_Date", ADOX.DataTypeEnum.adDate, 0)
                tblADO.Columns.Append("Description", ADOX.DataTypeEnum.adVarWChar, 250)
                tblADO.Columns.Append("Vid_Url", ADOX.DataTypeEnum.adVarWChar, 20)

                ' Append a primary key to the table 
                SetNullableZeroLen(tblADO, "VID_ID")

                idxADO = New ADOX.Index
                idxADO.Name = "VID_IDX"
                idxADO.PrimaryKey = True
                idxADO.Unique = True
                idxADO.Columns.Append("VID_ID", ADOX.DataTypeEnum.adVarWChar, 0)

                ' -- Add the index to the table. This will actually create it.
                tblADO.Indexes.Append(idxADO)

                ' -- APPEND the table to the catalog --
                catADO.Tables.Append(tblADO)

                ' The version and chapter tables are added through a separate OleDb connection
                ' once the catalog tables exist.
                AddVersionChaptersTables()

            End If
        Catch ex As Exception
            MessageBox.Show("CreateDatabase Problem: " & ex.Message)
            Return False
        End Try

        Return True
    End Function
    '-----------------------------------------------------------------------------------------------------
    Public Sub SetNullableZeroLen(ByRef ADOTbl As ADOX.Table, ExceptFld As String)
        Dim ADOCol As ADOX.Column
        For Each ADOCol In ADOTbl.Columns
            ' The named column and Chp_ID are skipped and keep their settings. A failure on one
            ' column is shown, and the loop continues.
            If ADOCol.Name <> ExceptFld And ADOCol.Name <> "Chp_ID" Then
                Try
                    ' Only text columns get zero length allowed, so empty strings can be stored
                    ' instead of NULL.
                    If (ADOCol.Type = ADOX.DataTypeEnum.adVarWChar) Or (ADOCol.Type = ADOX.DataTypeEnum.adLongVarWChar) Then
                        ADOCol.Properties("Jet OleDb:Allow Zero Length").Value = True
                    End If
                    ADOCol.Properties("Nullable").Value = True

                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                End Try
            End If
        Next
    End Sub
    '-----------------------------------------------------------------------------------------------------
    '   Saving Images to Database Procedures
    '-----------------------------------------------------------------------------------------------------
    Public Shared Function ImageToByte(img As System.Drawing.Image) As Byte()

        'Method 1. To save an image as a PNG image to a MemoryStream... 
        Dim stream As New MemoryStream

        ' The image is always stored as PNG, whatever its source format. ToArray still works after
        ' the MemoryStream is closed.
        img.Save(stream, System.Drawing.Imaging.ImageFormat.Png)

        'Close the MemoryStream 
        stream.Close()

        'Convert the MemoryStream to a byte array, then return it 
        Dim ImageBytes() As Byte = stream.ToArray()

        stream.Dispose()

        Return ImageBytes
    End Function


    Public Sub SaveImageToDatabase(ByRef Image_Bytes() As Byte, ITable As Integer, Item_ID As Integer)

        Dim strSql As String = Nothing
        Dim IImage_Bytes_Len As Integer = 0

        IImage_Bytes_Len = Image_Bytes.Length

        ' OLE Database Version
        If bIsDbSqlServer Then
            ' SQL Server images go through SqlClient on strSSCnn, not through cnn, so strSSCnn
            ' must be set for a SQL Server database.
            SaveImageToSSDatabase(Image_Bytes, ITable, Item_ID)
            Return
        End If

        ' An ITable other than 1 or 2 leaves strSql as Nothing on this path.
        If ITable = 1 Then
            strSql = "Update RS_Refs Set Image_Content=@Image_Content, Image_Size=@Image_Size Where Ref_ID=" & Item_ID.ToString
        ElseIf ITable = 2 Then
            strSql = "Update RS_Players Set Image_Content=@Image_Content, Image_Size=@Image_Size Where Player_ID=" & Item_ID.ToString
        End If
        ' OleDb parameters are bound by position, not by name, so they must be added in the order
        ' the placeholders appear: Image_Content, then Image_Size.
        cmd = New OleDb.OleDbCommand(strSql, cnn)
        cmd.CommandType = CommandType.Text
        Dim imgData2 As OleDbParameter = New OleDbParameter("@Image_Content", OleDbType.Binary, Image_Bytes.Length)
        ' An array of 0 or 1 byte stores NULL in Image_Content, while Image_Size still receives
        ' the length, 0 or 1.
        If IImage_Bytes_Len <= 1 Then
            imgData2.Value = System.DBNull.Value
        Else
            imgData2.Value = Image_Bytes
        End If

        cmd.Parameters.Add(imgData2)

        ' Set Image Size
        Dim imgSize2 As OleDbParameter = New OleDbParameter("@Image_Size", OleDbType.Integer, 99999)
        ' Image_Size records the array length as passed, including any trailing byte added by the
        ' Image overload.
        imgSize2.Value = IImage_Bytes_Len
        cmd.Parameters.Add(imgSize2)

        cmd.ExecuteNonQuery()
        cmd.Dispose()

    End Sub


    Public Sub SaveImageToSSDatabase(ByRef Image_Bytes() As Byte, ITable As Integer, Item_ID As Integer)

        ' Each call opens and closes its own connection. Unlike the OleDb path, a short or empty
        ' array is written as it is rather than as NULL. An ITable other than 1 updates
        ' RS_Players.
        Dim conn As New SqlClient.SqlConnection(strSSCnn)
        Dim buid As SqlClient.SqlCommand

        ' We are in Sql Server Database Now
        ' Create Update statement
        If ITable = 1 Then
            buid = New SqlClient.SqlCommand("Update RS_Refs Set Image_Content=@Image_Content, Image_Size=@Image_Size Where Ref_ID=" & Item_ID.ToString, conn)
        Else
            buid = New SqlClient.SqlCommand("Update RS_Players Set Image_Content=@Image_Content, Image_Size=@Image_Size Where Player_ID=" & Item_ID.ToString, conn)
        End If

        ' Create image parameter for the jpeg using a safer method
        buid.Parameters.Add("@Image_Content", SqlDbType.Image, Image_Bytes.Length).Value = Image_Bytes

        ' Create image size parameter
        buid.Parameters.Add("@Image_Size", SqlDbType.BigInt, 99999).Value = Image_Bytes.Length

        conn.Open()
        buid.ExecuteNonQuery()
        conn.Close()

    End Sub

    Public Sub SaveImageToDatabase(ByRef Img As Image, ITable As Integer, Ref_ID As Integer)

        Dim IImage_Bytes_Len As Integer = 0
        Dim Image_Bytes(0) As Byte
        Dim memStream As New System.IO.MemoryStream

        Img.Save(memStream, System.Drawing.Imaging.ImageFormat.Png)

        ' Save leaves the stream positioned at its end, so it is rewound before Read.
        memStream.Seek(0, System.IO.SeekOrigin.Begin)

        ' Copy image to byte array.
        IImage_Bytes_Len = CInt(memStream.Length)
        ' Copy image to byte array.
        ReDim Image_Bytes(IImage_Bytes_Len)
        ' ReDim takes the upper bound, so the array holds one byte more than the PNG. For example,
        ' a 1000-byte PNG becomes a 1001-byte array ending in a zero, and Image_Size is stored as
        ' 1001.
        memStream.Read(Image_Bytes, 0, IImage_Bytes_Len)

        ' Both engines receive the padded array through the byte overload above.
        SaveImageToDatabase(Image_Bytes, ITable, Ref_ID)
    End Sub

End Class
